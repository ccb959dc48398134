''' <summary>
''' A ticket item of a request (id and version).
''' </summary>
Public Class GTicketItem
End Class
