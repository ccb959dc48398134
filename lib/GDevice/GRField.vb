''' <summary>
''' One field printed on a ticket.
''' </summary>
Public Class GRField
End Class
