''' <summary>
''' A sale operation of an order: the ticket sold, its price group, quantity and price.
''' </summary>
Public Class GSOOrder
    Public CompanyCode As New GBasic.GBString
    Public ExternalRef As New GBasic.GBString
    Public TicketCompanyCode As New GBasic.GBString
    Public TicketCode As New GBasic.GBString
    Public TicketLabel As New GBasic.GBString
    Public TicketMinUnit As Integer
    Public TicketUsage As Integer
    Public PriceGroupCode As New GBasic.GBString
    Public Quantity As Short
    Public LinkQuantity As Short
    Public TicketPrice As New GBasic.GBDouble
    Public Amount As New GBasic.GBDouble
    Public StartValidityDate As New GBasic.GBDate
    Public Deposit As New GBasic.GBBoolean
End Class
