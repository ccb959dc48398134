''' <summary>Whether one access-control location (server) answers.</summary>
Public Class LocationStatusView
    Public Property Id As String
    Public Property Status As Boolean
End Class
