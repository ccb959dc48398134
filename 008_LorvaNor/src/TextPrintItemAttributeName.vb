' Text print item whose content is identified by an attribute key string, mirroring the bitmap
' variant.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
Public Class TextPrintItemAttributeName
    Inherits TextPrintItem

    ''' <remarks/>
    Public Property AttributeKey As String
End Class
