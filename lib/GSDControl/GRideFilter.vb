''' <summary>
''' Which rides to read: those of one permission on one card, with the sale it came from.
''' </summary>
Public Class GRideFilter
    Public CardSerialNumber As String = ""
    Public PermissionId As String = ""
    Public PriceGroupCompanyCode As String = ""
    Public PriceGroupCode As String = ""
    Public TicketCompanyCode As String = ""
    Public TicketCode As String = ""
    Public Usage As Integer
    Public Voucher As String = ""
End Class
