''' <summary>Shows the last error of a library to the user.</summary>
Public Class GErrorMessage
    ''' <summary>
    ''' A message box with the error's text; with ShowDetail its class, method and info follow.
    ''' </summary>
    Public Shared Sub Display(ByVal Err As GBasic.GError, ByVal ShowDetail As Boolean, ByVal Title As String, ByVal Extra As String, ByVal Owner As IWin32Window)
        Dim Text As String = Err.message.Message
        If ShowDetail Then Text &= vbNewLine & Err.Class & "." & Err.Method & " " & Err.Info
        If Extra <> "" Then Text &= vbNewLine & Extra
        MessageBox.Show(Owner, Text, Title, MessageBoxButtons.OK, If(Err.Level >= GBasic.GDeclaration.EErrorLevel.EError, MessageBoxIcon.Error, MessageBoxIcon.Warning))
    End Sub
End Class
