' Font description with name, decimal size, unit and a list of styles, each style written as its
' own FontStyle element inside a Style wrapper, so several styles can be given.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
Public Class Font
    ''' <remarks/>
    Public Property Name As String
    ''' <remarks/>
    Public Property Size As Decimal
    ''' <remarks/>
    <XmlArrayItem("FontStyle", IsNullable:=False)>
    Public Property Style As FontStyleEnum()
    ''' <remarks/>
    Public Property Unit As GraphicsUnitEnum
End Class
