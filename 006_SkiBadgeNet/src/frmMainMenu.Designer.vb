<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMainMenu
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
	Public WithEvents cmdReload As System.Windows.Forms.Button
	Public WithEvents cmdMagCard As System.Windows.Forms.Button
	Public WithEvents cmdQuit As System.Windows.Forms.Button
	Friend WithEvents dtpickerValidity As System.Windows.Forms.DateTimePicker
	Friend WithEvents cboLanguage As System.Windows.Forms.ComboBox
	Public WithEvents cmdReservation As System.Windows.Forms.Button
	Public WithEvents cmdMisc As System.Windows.Forms.Button
	Public WithEvents cmdCloseShift As System.Windows.Forms.Button
	Public WithEvents cmdOpenCashDesk As System.Windows.Forms.Button
	Public WithEvents cmdCB As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdReload = New System.Windows.Forms.Button()
        Me.cmdMagCard = New System.Windows.Forms.Button()
        Me.cmdQuit = New System.Windows.Forms.Button()
        Me.cmdCB = New System.Windows.Forms.Button()
        Me.dtpickerValidity = New System.Windows.Forms.DateTimePicker()
        Me.cboLanguage = New System.Windows.Forms.ComboBox()
        Me.cmdReservation = New System.Windows.Forms.Button()
        Me.cmdMisc = New System.Windows.Forms.Button()
        Me.cmdCloseShift = New System.Windows.Forms.Button()
        Me.cmdOpenCashDesk = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdReload
        '
        Me.cmdReload.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReload.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReload.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReload.Location = New System.Drawing.Point(12, 194)
        Me.cmdReload.Name = "cmdReload"
        Me.cmdReload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReload.Size = New System.Drawing.Size(161, 32)
        Me.cmdReload.TabIndex = 3
        Me.cmdReload.Text = "Rechargement"
        Me.cmdReload.UseVisualStyleBackColor = False
        '
        'cmdMagCard
        '
        Me.cmdMagCard.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMagCard.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMagCard.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMagCard.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMagCard.Location = New System.Drawing.Point(12, 156)
        Me.cmdMagCard.Name = "cmdMagCard"
        Me.cmdMagCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMagCard.Size = New System.Drawing.Size(161, 32)
        Me.cmdMagCard.TabIndex = 2
        Me.cmdMagCard.Text = "Cartes magnétiques"
        Me.cmdMagCard.UseVisualStyleBackColor = False
        '
        'cmdQuit
        '
        Me.cmdQuit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdQuit.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdQuit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQuit.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdQuit.Location = New System.Drawing.Point(12, 346)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdQuit.Size = New System.Drawing.Size(161, 32)
        Me.cmdQuit.TabIndex = 1
        Me.cmdQuit.Text = "Quit/End"
        Me.cmdQuit.UseVisualStyleBackColor = False
        '
        'cmdCB
        '
        Me.cmdCB.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCB.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCB.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCB.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCB.Location = New System.Drawing.Point(12, 118)
        Me.cmdCB.Name = "cmdCB"
        Me.cmdCB.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCB.Size = New System.Drawing.Size(161, 32)
        Me.cmdCB.TabIndex = 0
        Me.cmdCB.Text = "CB"
        Me.cmdCB.UseVisualStyleBackColor = False
        '
        'dtpickerValidity
        '
        Me.dtpickerValidity.Location = New System.Drawing.Point(12, 42)
        Me.dtpickerValidity.Name = "dtpickerValidity"
        Me.dtpickerValidity.Size = New System.Drawing.Size(176, 20)
        Me.dtpickerValidity.TabIndex = 4
        '
        'cboLanguage
        '
        Me.cboLanguage.FormattingEnabled = True
        Me.cboLanguage.Location = New System.Drawing.Point(12, 12)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.Size = New System.Drawing.Size(176, 22)
        Me.cboLanguage.TabIndex = 5
        '
        'cmdReservation
        '
        Me.cmdReservation.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReservation.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReservation.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReservation.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReservation.Location = New System.Drawing.Point(12, 232)
        Me.cmdReservation.Name = "cmdReservation"
        Me.cmdReservation.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReservation.Size = New System.Drawing.Size(161, 32)
        Me.cmdReservation.TabIndex = 6
        Me.cmdReservation.Text = "Réservations"
        Me.cmdReservation.UseVisualStyleBackColor = False
        '
        'cmdMisc
        '
        Me.cmdMisc.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMisc.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMisc.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdMisc.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMisc.Location = New System.Drawing.Point(12, 80)
        Me.cmdMisc.Name = "cmdMisc"
        Me.cmdMisc.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMisc.Size = New System.Drawing.Size(161, 32)
        Me.cmdMisc.TabIndex = 7
        Me.cmdMisc.Text = "Misc (notifications...)"
        Me.cmdMisc.UseVisualStyleBackColor = False
        '
        'cmdCloseShift
        '
        Me.cmdCloseShift.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCloseShift.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCloseShift.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCloseShift.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCloseShift.Location = New System.Drawing.Point(12, 270)
        Me.cmdCloseShift.Name = "cmdCloseShift"
        Me.cmdCloseShift.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCloseShift.Size = New System.Drawing.Size(161, 32)
        Me.cmdCloseShift.TabIndex = 8
        Me.cmdCloseShift.Text = "Close Shift"
        Me.cmdCloseShift.UseVisualStyleBackColor = False
        '
        'cmdOpenCashDesk
        '
        Me.cmdOpenCashDesk.BackColor = System.Drawing.SystemColors.Control
        Me.cmdOpenCashDesk.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdOpenCashDesk.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOpenCashDesk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdOpenCashDesk.Location = New System.Drawing.Point(12, 308)
        Me.cmdOpenCashDesk.Name = "cmdOpenCashDesk"
        Me.cmdOpenCashDesk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdOpenCashDesk.Size = New System.Drawing.Size(161, 32)
        Me.cmdOpenCashDesk.TabIndex = 9
        Me.cmdOpenCashDesk.Text = "Open Cash Desk"
        Me.cmdOpenCashDesk.UseVisualStyleBackColor = False
        '
        'frmMainMenu
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(197, 401)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdOpenCashDesk)
        Me.Controls.Add(Me.cmdCloseShift)
        Me.Controls.Add(Me.cmdMisc)
        Me.Controls.Add(Me.cmdReservation)
        Me.Controls.Add(Me.cboLanguage)
        Me.Controls.Add(Me.dtpickerValidity)
        Me.Controls.Add(Me.cmdReload)
        Me.Controls.Add(Me.cmdMagCard)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.cmdCB)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMainMenu"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Test Skibadge"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
#End Region 
End Class
