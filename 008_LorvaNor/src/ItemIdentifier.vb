#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IncludeInSchema:=True)>
Public Class ItemIdentifier
    Public Property OrderId As String
    ''' <summary>
    ''' Addresses an order item within OrderId; in the tests item "1" exists and "9" gives
    ''' UnknownItem.
    ''' </summary>
    Public Property ItemId As String
End Class
