''' <summary>
''' The tests' access control (DALTALIN's, whose GetRideForInvoicing answers Nothing): one ride per filter, on the start day at 10:00; permission ids
''' "P&lt;n&gt;" decode to ticket number n.
''' </summary>
Public Class Rides
    Inherits DALTALIN.GAccessControlDTA

    Public Overrides Function GetRideForInvoicing(ByVal CompanyCode As String, ByVal StartDate As Date, ByVal EndDate As Date, ByVal Mode As GSDControl.IRide.RideForInvoicingModeEnum, ByVal RideFilters As GSDControl.GCollectionGRideFilter) As GSDControl.GCollectionGRideView
        Dim Result As New GSDControl.GCollectionGRideView
        For Each F As GSDControl.GRideFilter In RideFilters
            Result.Add(New GSDControl.GRideView With {.RideDate = StartDate.Date.AddHours(10), .CardSerialNumber = F.CardSerialNumber, .PermissionId = F.PermissionId,
                .PriceGroupCompanyCode = F.PriceGroupCompanyCode, .PriceGroupCode = F.PriceGroupCode, .TicketCode = F.TicketCode, .Usage = F.Usage, .Voucher = F.Voucher}, Nothing, Nothing, Nothing)
        Next
        Return Result
    End Function

    Public Overrides Sub DecodePermissionId(ByVal PermissionId As String, ByRef CashDeskCode As Integer, ByRef TicketNumber As Integer)
        TicketNumber = CInt(PermissionId.Substring(1))
    End Sub
End Class
