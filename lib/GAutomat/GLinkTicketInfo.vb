''' <summary>A ticket sold with another (LinkTicket table): mandatory, or offered when optional.</summary>
Public Class GLinkTicketInfo
    Public TicketInfo As GTicketInfo
    Public LinkQuantity As Integer
    Public LinkOptional As Boolean
End Class
