' Bitmap print item whose content is one BitmapPlaceHolderEnum value, which XmlSerializer writes
' as the enum member's name.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
Public Class BitmapPrintItemPlaceHolder
    Inherits BitmapPrintItem

    ''' <remarks/>
    Public Property PlaceHolder As BitmapPlaceHolderEnum
End Class
