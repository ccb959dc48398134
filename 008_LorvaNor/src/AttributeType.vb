' Abstract root of the typed attribute definitions read and written with XmlSerializer. Each
' derived kind adds its own constraints, and the XmlInclude list lets a member typed as
' AttributeType hold any of them, tagged with xsi:type.
#Region "Using directives"

Imports System.ComponentModel
Imports System.Xml.Serialization

#End Region

''' <summary>
''' A new derived kind needs a matching XmlInclude here, or XmlSerializer throws when it meets that
''' kind through this base type.
''' </summary>
<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
<XmlInclude(GetType(EnumAttributeType))>
<XmlInclude(GetType(UnsignedLongAttributeType))>
<XmlInclude(GetType(LongAttributeType))>
<XmlInclude(GetType(BinaryAttributeType))>
<XmlInclude(GetType(DateTimeAttributeType))>
<XmlInclude(GetType(DateAttributeType))>
<XmlInclude(GetType(StringAttributeType))>
<XmlInclude(GetType(ImageAttributeType))>
<XmlInclude(GetType(BooleanAttributeType))>
<XmlInclude(GetType(DecimalAttributeType))>
<XmlInclude(GetType(IntAttributeType))>
Public MustInherit Class AttributeType
    Public Property Id As String
    Public Property Tag As String

    <XmlArrayItem(IsNullable:=False)>
    Public Property Name As LocalizedText()

    <XmlArrayItem(IsNullable:=False)>
    Public Property Description As LocalizedText()
End Class
