''' <summary>
''' Which permission's rides to read, and what to show with them.
''' </summary>
Public Class GRideFilter
    Public CardSerialNumber As String
    Public PermissionId As String
    Public PermissionSerialNumber As String
    Public PriceGroupCode As String
    Public PriceGroupCompanyCode As String
    Public TicketCode As String
    Public TicketCompanyCode As String
    Public Usage As Integer
End Class
