<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReservation
    Inherits System.Windows.Forms.Form

    Friend WithEvents lstReservation As System.Windows.Forms.ListBox
    Friend WithEvents txtCode As System.Windows.Forms.TextBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

    Private Sub InitializeComponent()
        Me.lstReservation = New System.Windows.Forms.ListBox()
        Me.txtCode = New System.Windows.Forms.TextBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.lstReservation.Location = New System.Drawing.Point(12, 12)
        Me.lstReservation.Size = New System.Drawing.Size(260, 160)
        Me.lstReservation.Name = "lstReservation"
        Me.txtCode.Location = New System.Drawing.Point(12, 182)
        Me.txtCode.Size = New System.Drawing.Size(260, 20)
        Me.txtCode.Name = "txtCode"
        Me.cmdOK.Location = New System.Drawing.Point(116, 212)
        Me.cmdOK.Size = New System.Drawing.Size(75, 28)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Text = "OK"
        Me.cmdCancel.Location = New System.Drawing.Point(197, 212)
        Me.cmdCancel.Size = New System.Drawing.Size(75, 28)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Text = "Cancel"
        Me.AcceptButton = Me.cmdOK
        Me.ClientSize = New System.Drawing.Size(284, 252)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstReservation, Me.txtCode, Me.cmdOK, Me.cmdCancel})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Name = "frmReservation"
        Me.Text = "Réservations"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
