''' <summary>
''' The dialog listing what blocks the delete of an object (ObjectCode): Delete answers OK and
''' is offered only when EnableDelete is set; Cancel answers Cancel.
''' </summary>
Public Class GDeleteList
    Inherits Form

    Public EnableDelete As Boolean
    Public ObjectCode As String = ""
    Friend ReadOnly lstMessages As New ListBox With {.Dock = DockStyle.Fill}
    Private ReadOnly cmdDelete As New Button With {.Text = "Delete", .DialogResult = DialogResult.OK, .Dock = DockStyle.Right}
    Private ReadOnly cmdCancel As New Button With {.Text = "Cancel", .DialogResult = DialogResult.Cancel, .Dock = DockStyle.Right}

    Public Sub New()
        Dim Buttons As New Panel With {.Dock = DockStyle.Bottom, .Height = 30}
        Buttons.Controls.Add(cmdDelete)
        Buttons.Controls.Add(cmdCancel)
        Controls.Add(lstMessages)
        Controls.Add(Buttons)
        CancelButton = cmdCancel
        Size = New Size(480, 300)
        StartPosition = FormStartPosition.CenterScreen
    End Sub

    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        Text = ObjectCode
        cmdDelete.Enabled = EnableDelete
        MyBase.OnLoad(e)
    End Sub
End Class
