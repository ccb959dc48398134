''' <summary>
''' A list of GTicketCodeUsage.
''' </summary>
Public Class GTicketCodeUsageCollection
End Class
