' One selectable entry of an enum attribute, pairing localized names with an AttributeValue; null
' name items are dropped on write rather than written as nil.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class EnumAttributeItem

    ''' <remarks/>
    <XmlArrayItem(IsNullable:=False)>
    Public Property Name As LocalizedText()

    ''' <remarks/>
    Public Property Value As AttributeValue
End Class
