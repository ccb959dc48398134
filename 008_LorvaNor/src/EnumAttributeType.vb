' Enum attribute kind whose allowed values are the EnumAttributeItem entries; null entries are
' skipped instead of being written as nil elements.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class EnumAttributeType
    Inherits AttributeType

    ''' <remarks/>
    <XmlArrayItem(IsNullable:=False)>
    Public Property EnumAttributeItems As EnumAttributeItem()
End Class
