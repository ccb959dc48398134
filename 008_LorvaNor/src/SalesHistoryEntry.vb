#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission", IncludeInSchema:=True)>
Public Class SalesHistoryEntry
    Inherits HistoryEntry
    ''' <summary>
    ''' A HistoryEntry that ties a permission to the order it was sold in and to its Seller.
    ''' </summary>
    Public Property OrderId As String
    Public Property Seller As Seller
End Class
