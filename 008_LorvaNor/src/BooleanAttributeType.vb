#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class BooleanAttributeType
    Inherits AttributeType
    Public Property DefaultValue As Boolean
    ''' <summary>
    ''' Without DefaultValueSpecified the element is left out, so a default of False differs from no
    ''' default at all.
    ''' </summary>
    <XmlIgnore()>
    Public Property DefaultValueSpecified As Boolean
End Class
