''' <summary>Why issuing stopped: the printer's status code, the ticket's serial number and the
''' access-control serial numbers created for tickets that were not printed.</summary>
Public Class GPrintErrorDetail
    Public ErrorCode As Integer
    Public SerialNumber As String = ""
    Public BlockedSerialNumbers As String() = {}
End Class
