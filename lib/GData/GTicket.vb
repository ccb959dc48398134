''' <summary>
''' A ticket (product) of the program.
''' </summary>
Public Class GTicket
End Class
