''' <summary>
''' Shows receipt text in a modal window and disposes it after closing. A button copies the text to
''' the clipboard.
''' </summary>
Public Class frmReceipt

    Public Shared Sub ShowReceipt(ByVal receipt As String)
        Dim frm1 As New frmReceipt
        frm1.txtDisplay.AppendText(receipt)
        frm1.ShowDialog()
        frm1.Dispose()
    End Sub

    Private Sub cmdCopyClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCopyClipboard.Click
        Clipboard.SetDataObject(txtDisplay.Text, True)
    End Sub
End Class
