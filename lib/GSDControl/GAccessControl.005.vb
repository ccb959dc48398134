Partial Public Class GAccessControl
    ''' <summary>The rides to bill between StartDate and EndDate of the permissions that RideFilters name.</summary>
    Public MustOverride Function GetRideForInvoicing(ByVal CompanyCode As String, ByVal StartDate As Date, ByVal EndDate As Date, ByVal Mode As IRide.RideForInvoicingModeEnum, ByVal RideFilters As GCollectionGRideFilter) As GCollectionGRideView

    ''' <summary>The cash desk and ticket number a permission id holds.</summary>
    Public MustOverride Sub DecodePermissionId(ByVal PermissionId As String, ByRef CashDeskCode As Integer, ByRef TicketNumber As Integer)
End Class
