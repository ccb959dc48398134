''' <summary>
''' A ticket code of a request.
''' </summary>
Partial Public Class GRTicketCode
    ''' <summary>The serial number of the access-control permission made for this ticket.</summary>
    Public PermissionSerialNumber As String = ""
End Class
