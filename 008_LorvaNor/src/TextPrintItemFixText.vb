' Text print item carrying a literal string, written as a Text element.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog", IncludeInSchema:=True)>
Public Class TextPrintItemFixText
    Inherits TextPrintItem

    ''' <remarks/>
    Public Property Text As String
End Class
