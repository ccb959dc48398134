' Bitmap print item whose content is a single Image value, serialized as a nested element under
' the xsi:type-tagged parent.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
Public Class BitmapPrintItemFixBitmap
    Inherits BitmapPrintItem

    ''' <remarks/>
    Public Property Bitmap As Image
End Class
