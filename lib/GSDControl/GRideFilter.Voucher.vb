Partial Public Class GRideFilter
    ''' <summary>The voucher of the sale the permission came from.</summary>
    Public Voucher As String = ""
End Class
