''' <summary>The result of one sale call: success, error code and message, the traces, and the ids it gave.</summary>
Public Class ValidationView
    Public Property Value As Boolean
    Public Property ErrorCode As Integer
    Public Property ErrorMessage As String
    Public Property TraceSend As String
    Public Property TraceReceive As String
    Public Property ValidationId As String
    Public Property PermissionId As String
End Class
