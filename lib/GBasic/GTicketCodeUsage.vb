''' <summary>
''' A ticket code with its company and usage.
''' </summary>
Public Class GTicketCodeUsage
End Class
