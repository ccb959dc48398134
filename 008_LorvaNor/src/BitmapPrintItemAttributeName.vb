' Bitmap print item whose only content is an attribute key string; it is written as a
' BitmapPrintItem with an xsi:type marker.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
Public Class BitmapPrintItemAttributeName
    Inherits BitmapPrintItem

    ''' <remarks/>
    Public Property AttributeKey As String
End Class
