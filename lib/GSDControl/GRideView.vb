''' <summary>
''' One ride of a permission on a card, with the sale the permission came from.
''' </summary>
Public Class GRideView
    Public RideDate As Date
    Public CardSerialNumber As String = ""
    Public PermissionId As String = ""
    Public PriceGroupCompanyCode As String = ""
    Public PriceGroupCode As String = ""
    Public TicketCompanyCode As String = ""
    Public TicketCode As String = ""
    Public Usage As Integer
    Public Voucher As String = ""
End Class
