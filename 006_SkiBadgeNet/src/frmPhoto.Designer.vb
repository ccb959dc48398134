Partial Friend Class frmPhoto
  Inherits System.Windows.Forms.Form

  Public Sub New()
    InitializeComponent()
  End Sub

  Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
    If Disposing Then
      If Not components Is Nothing Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(Disposing)
  End Sub

  Private components As System.ComponentModel.IContainer

  Friend WithEvents cmdCancel As System.Windows.Forms.Button
  Friend WithEvents picPhoto1 As System.Windows.Forms.PictureBox
  Friend WithEvents picPhoto2 As System.Windows.Forms.PictureBox
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.cmdCancel = New System.Windows.Forms.Button
    Me.picPhoto1 = New System.Windows.Forms.PictureBox
    Me.picPhoto2 = New System.Windows.Forms.PictureBox
    CType(Me.picPhoto1, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.picPhoto2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'cmdCancel
    '
    Me.cmdCancel.Location = New System.Drawing.Point(224, 226)
    Me.cmdCancel.Name = "cmdCancel"
    Me.cmdCancel.Size = New System.Drawing.Size(120, 35)
    Me.cmdCancel.TabIndex = 0
    Me.cmdCancel.Text = "Cancel"
    Me.cmdCancel.UseVisualStyleBackColor = True
    '
    'picPhoto1
    '
    Me.picPhoto1.Location = New System.Drawing.Point(12, 12)
    Me.picPhoto1.Name = "picPhoto1"
    Me.picPhoto1.Size = New System.Drawing.Size(154, 188)
    Me.picPhoto1.TabIndex = 1
    Me.picPhoto1.TabStop = False
    '
    'picPhoto2
    '
    Me.picPhoto2.Location = New System.Drawing.Point(190, 12)
    Me.picPhoto2.Name = "picPhoto2"
    Me.picPhoto2.Size = New System.Drawing.Size(154, 188)
    Me.picPhoto2.TabIndex = 2
    Me.picPhoto2.TabStop = False
    '
    'frmPhoto
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
    Me.ClientSize = New System.Drawing.Size(367, 281)
    Me.Controls.Add(Me.picPhoto2)
    Me.Controls.Add(Me.picPhoto1)
    Me.Controls.Add(Me.cmdCancel)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.KeyPreview = True
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmPhoto"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Photo"
    Me.TopMost = True
    CType(Me.picPhoto1, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.picPhoto2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
End Class
