''' <summary>
''' A ticket code of a request.
''' </summary>
Public Class GRTicketCode
End Class
