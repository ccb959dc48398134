<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMagCard
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Public WithEvents cmdTestKC As System.Windows.Forms.Button
	Public WithEvents cmdKeyCard As System.Windows.Forms.Button
	Public WithEvents cmdQuit As System.Windows.Forms.Button
	Public WithEvents lstMagCard As System.Windows.Forms.ListBox
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmdTestKC = New System.Windows.Forms.Button
        Me.cmdKeyCard = New System.Windows.Forms.Button
        Me.cmdQuit = New System.Windows.Forms.Button
        Me.lstMagCard = New System.Windows.Forms.ListBox
        Me.SuspendLayout()
        '
        'cmdTestKC
        '
        Me.cmdTestKC.BackColor = System.Drawing.SystemColors.Control
        Me.cmdTestKC.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdTestKC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTestKC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdTestKC.Location = New System.Drawing.Point(322, 383)
        Me.cmdTestKC.Name = "cmdTestKC"
        Me.cmdTestKC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdTestKC.Size = New System.Drawing.Size(121, 33)
        Me.cmdTestKC.TabIndex = 3
        Me.cmdTestKC.Text = "Test Keycard"
        Me.cmdTestKC.UseVisualStyleBackColor = False
        '
        'cmdKeyCard
        '
        Me.cmdKeyCard.BackColor = System.Drawing.SystemColors.Control
        Me.cmdKeyCard.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdKeyCard.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdKeyCard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdKeyCard.Location = New System.Drawing.Point(449, 383)
        Me.cmdKeyCard.Name = "cmdKeyCard"
        Me.cmdKeyCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdKeyCard.Size = New System.Drawing.Size(137, 33)
        Me.cmdKeyCard.TabIndex = 2
        Me.cmdKeyCard.Text = "Read KeyCard"
        Me.cmdKeyCard.UseVisualStyleBackColor = False
        '
        'cmdQuit
        '
        Me.cmdQuit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQuit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQuit.Location = New System.Drawing.Point(20, 383)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQuit.Size = New System.Drawing.Size(111, 33)
        Me.cmdQuit.TabIndex = 1
        Me.cmdQuit.Text = "Quit"
        Me.cmdQuit.UseVisualStyleBackColor = False
        '
        'lstMagCard
        '
        Me.lstMagCard.BackColor = System.Drawing.SystemColors.Window
        Me.lstMagCard.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstMagCard.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMagCard.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstMagCard.ItemHeight = 14
        Me.lstMagCard.Location = New System.Drawing.Point(20, 20)
        Me.lstMagCard.Name = "lstMagCard"
        Me.lstMagCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstMagCard.Size = New System.Drawing.Size(566, 354)
        Me.lstMagCard.Sorted = True
        Me.lstMagCard.TabIndex = 0
        '
        'frmMagCard
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(600, 436)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdTestKC)
        Me.Controls.Add(Me.cmdKeyCard)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.lstMagCard)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmMagCard"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Form1"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
