''' <summary>
''' A cash desk.
''' </summary>
Public Class GCashDesk
End Class
