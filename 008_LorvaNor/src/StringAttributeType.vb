' String attribute kind whose only added member is a regular expression pattern string.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class StringAttributeType
    Inherits AttributeType

    ''' <remarks/>
    Public Property RegularExpression As String
End Class
