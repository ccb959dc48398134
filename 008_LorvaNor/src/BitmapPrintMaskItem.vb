' Mask item that places bitmap content; its BitmapPrintItem member is abstract, so the concrete
' kind travels as xsi:type on that element.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
Public Class BitmapPrintMaskItem
    Inherits PrintMaskItem

    ''' <remarks/>
    Public Property BitmapPrintItem As BitmapPrintItem
End Class
