Partial Public Class GCashier
    ''' <summary>When the cashier is mailed after a ride shift maker run (EMailAdvertType), NULL for never.</summary>
    Public RideMailAlert As Integer
End Class
