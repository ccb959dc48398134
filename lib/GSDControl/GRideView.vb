''' <summary>
''' One ride (passage at an access point) of a permission.
''' </summary>
Public Class GRideView
    Public CardSerialNumber As String
    Public PermissionId As String
    Public PriceGroupCode As String
    Public PriceGroupCompanyCode As String
    Public TicketCode As String
    Public TicketCompanyCode As String
    Public Usage As Integer
    Public Location As String
    Public Operation As String
    Public RideDate As Date
    Public Remaining As String
End Class
