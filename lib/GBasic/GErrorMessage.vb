''' <summary>The text of the last error that a GError holds, with the message it came from.</summary>
Public Class GErrorMessage
    Public Domain As Integer
    Public Code As Integer
    Public Message As String = ""
End Class
