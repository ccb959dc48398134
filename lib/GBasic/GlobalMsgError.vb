''' <summary>
''' Message numbers of the errors every library reports.
''' </summary>
Public Class GlobalMsgError
    Public Const C_ROW_NOT_FOUND As Integer = 1
End Class
