''' <summary>The members of GRTicketCode that the access control (003) uses: the ticket, its reserved item and its permission.</summary>
Partial Public Class GRTicketCode
    Public TicketCode As String = ""
    Public TicketItem As GTicketItem
    Public PermissionUPID As String = ""
End Class
