''' <summary>
''' A product asked about: the ticket and its usage (minimum unit).
''' </summary>
Public Class GProductFilter
    Public Ticket As GData.GTicket
    Public TicketUsage As Integer
End Class
