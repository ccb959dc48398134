' Text print item naming one TextPlaceHolderEnum value, serialized by its enum member name.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
Public Class TextPrintItemPlaceHolder
    Inherits TextPrintItem

    ''' <remarks/>
    Public Property PlaceHolder As TextPlaceHolderEnum
End Class
