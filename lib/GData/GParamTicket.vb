''' <summary>
''' Parameters of a ticket.
''' </summary>
Public Class GParamTicket
End Class
