#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IncludeInSchema:=True)>
Public Class Seller
    ''' <summary>
    ''' Three strings naming the sales channel, user and point of sale behind a SalesHistoryEntry.
    ''' </summary>
    Public Property SalesChannelShortName As String
    Public Property UserName As String
    Public Property PointOfSaleName As String
End Class
