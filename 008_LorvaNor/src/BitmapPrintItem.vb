' Abstract base for the content of a bitmap mask item; the XmlInclude list names the three derived
' kinds the serializer writes through this type.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
<XmlInclude(GetType(BitmapPrintItemAttributeName))>
<XmlInclude(GetType(BitmapPrintItemPlaceHolder))>
<XmlInclude(GetType(BitmapPrintItemFixBitmap))>
Public MustInherit Class BitmapPrintItem
End Class
