<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReload
#Region "Windows Form Designer generated code "
	Public Sub New()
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
	Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cboExtLevel As System.Windows.Forms.ComboBox
    Public WithEvents txtDisplay As System.Windows.Forms.TextBox
	Public WithEvents cmdExtension As System.Windows.Forms.Button
	Public WithEvents cmdCancel As System.Windows.Forms.Button
	Public WithEvents cmdReload As System.Windows.Forms.Button
	Public WithEvents cmdReadKC As System.Windows.Forms.Button
    Public WithEvents cmdPayLater As System.Windows.Forms.Button
    Public WithEvents cmdReadBarcode As System.Windows.Forms.Button
    Friend WithEvents txtBarcode As System.Windows.Forms.TextBox
    Public WithEvents cmdValidateDataCarrier As System.Windows.Forms.Button
    Public WithEvents cmdCheckKC As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cboExtLevel = New System.Windows.Forms.ComboBox
        Me.txtDisplay = New System.Windows.Forms.TextBox
        Me.cmdExtension = New System.Windows.Forms.Button
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.cmdReload = New System.Windows.Forms.Button
        Me.cmdReadKC = New System.Windows.Forms.Button
        Me.cmdPayLater = New System.Windows.Forms.Button
        Me.cmdReadBarcode = New System.Windows.Forms.Button
        Me.txtBarcode = New System.Windows.Forms.TextBox
        Me.cmdValidateDataCarrier = New System.Windows.Forms.Button
        Me.cmdCheckKC = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cboExtLevel
        '
        Me.cboExtLevel.BackColor = System.Drawing.SystemColors.Window
        Me.cboExtLevel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboExtLevel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboExtLevel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboExtLevel.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboExtLevel.Location = New System.Drawing.Point(181, 452)
        Me.cboExtLevel.Name = "cboExtLevel"
        Me.cboExtLevel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboExtLevel.Size = New System.Drawing.Size(111, 22)
        Me.cboExtLevel.TabIndex = 5
        '
        'txtDisplay
        '
        Me.txtDisplay.AcceptsReturn = True
        Me.txtDisplay.BackColor = System.Drawing.SystemColors.Window
        Me.txtDisplay.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDisplay.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplay.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDisplay.Location = New System.Drawing.Point(15, 84)
        Me.txtDisplay.MaxLength = 0
        Me.txtDisplay.Multiline = True
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        Me.txtDisplay.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDisplay.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDisplay.Size = New System.Drawing.Size(612, 287)
        Me.txtDisplay.TabIndex = 4
        Me.txtDisplay.WordWrap = False
        '
        'cmdExtension
        '
        Me.cmdExtension.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExtension.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdExtension.Enabled = False
        Me.cmdExtension.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExtension.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdExtension.Location = New System.Drawing.Point(35, 452)
        Me.cmdExtension.Name = "cmdExtension"
        Me.cmdExtension.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdExtension.Size = New System.Drawing.Size(126, 26)
        Me.cmdExtension.TabIndex = 3
        Me.cmdExtension.Text = "Prolongation"
        Me.cmdExtension.UseVisualStyleBackColor = False
        '
        'cmdCancel
        '
        Me.cmdCancel.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCancel.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCancel.Location = New System.Drawing.Point(502, 444)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCancel.Size = New System.Drawing.Size(126, 26)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Annuler"
        Me.cmdCancel.UseVisualStyleBackColor = False
        '
        'cmdReload
        '
        Me.cmdReload.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReload.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReload.Enabled = False
        Me.cmdReload.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReload.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReload.Location = New System.Drawing.Point(35, 388)
        Me.cmdReload.Name = "cmdReload"
        Me.cmdReload.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReload.Size = New System.Drawing.Size(126, 26)
        Me.cmdReload.TabIndex = 1
        Me.cmdReload.Text = "Rechargement"
        Me.cmdReload.UseVisualStyleBackColor = False
        '
        'cmdReadKC
        '
        Me.cmdReadKC.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReadKC.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReadKC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReadKC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReadKC.Location = New System.Drawing.Point(35, 12)
        Me.cmdReadKC.Name = "cmdReadKC"
        Me.cmdReadKC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReadKC.Size = New System.Drawing.Size(89, 26)
        Me.cmdReadKC.TabIndex = 0
        Me.cmdReadKC.Text = "Read KC"
        Me.cmdReadKC.UseVisualStyleBackColor = False
        '
        'cmdPayLater
        '
        Me.cmdPayLater.BackColor = System.Drawing.SystemColors.Control
        Me.cmdPayLater.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdPayLater.Enabled = False
        Me.cmdPayLater.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPayLater.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdPayLater.Location = New System.Drawing.Point(35, 420)
        Me.cmdPayLater.Name = "cmdPayLater"
        Me.cmdPayLater.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdPayLater.Size = New System.Drawing.Size(126, 26)
        Me.cmdPayLater.TabIndex = 6
        Me.cmdPayLater.Text = "Pay later"
        Me.cmdPayLater.UseVisualStyleBackColor = False
        '
        'cmdReadBarcode
        '
        Me.cmdReadBarcode.BackColor = System.Drawing.SystemColors.Control
        Me.cmdReadBarcode.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdReadBarcode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReadBarcode.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdReadBarcode.Location = New System.Drawing.Point(35, 44)
        Me.cmdReadBarcode.Name = "cmdReadBarcode"
        Me.cmdReadBarcode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdReadBarcode.Size = New System.Drawing.Size(89, 26)
        Me.cmdReadBarcode.TabIndex = 7
        Me.cmdReadBarcode.Text = "Read Barcode"
        Me.cmdReadBarcode.UseVisualStyleBackColor = False
        '
        'txtBarcode
        '
        Me.txtBarcode.Location = New System.Drawing.Point(130, 47)
        Me.txtBarcode.MaxLength = 22
        Me.txtBarcode.Name = "txtBarcode"
        Me.txtBarcode.Size = New System.Drawing.Size(260, 20)
        Me.txtBarcode.TabIndex = 8
        '
        'cmdValidateDataCarrier
        '
        Me.cmdValidateDataCarrier.BackColor = System.Drawing.SystemColors.Control
        Me.cmdValidateDataCarrier.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdValidateDataCarrier.Enabled = False
        Me.cmdValidateDataCarrier.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdValidateDataCarrier.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdValidateDataCarrier.Location = New System.Drawing.Point(181, 388)
        Me.cmdValidateDataCarrier.Name = "cmdValidateDataCarrier"
        Me.cmdValidateDataCarrier.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdValidateDataCarrier.Size = New System.Drawing.Size(160, 26)
        Me.cmdValidateDataCarrier.TabIndex = 9
        Me.cmdValidateDataCarrier.Text = "Validate Data Carrier (DTA)"
        Me.cmdValidateDataCarrier.UseVisualStyleBackColor = False
        '
        'cmdCheckKC
        '
        Me.cmdCheckKC.BackColor = System.Drawing.SystemColors.Control
        Me.cmdCheckKC.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdCheckKC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCheckKC.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdCheckKC.Location = New System.Drawing.Point(538, 12)
        Me.cmdCheckKC.Name = "cmdCheckKC"
        Me.cmdCheckKC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdCheckKC.Size = New System.Drawing.Size(89, 26)
        Me.cmdCheckKC.TabIndex = 10
        Me.cmdCheckKC.Text = "Check KC"
        Me.cmdCheckKC.UseVisualStyleBackColor = False
        '
        'frmReload
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(643, 485)
        Me.Controls.Add(Me.cmdCheckKC)
        Me.Controls.Add(Me.cmdValidateDataCarrier)
        Me.Controls.Add(Me.txtBarcode)
        Me.Controls.Add(Me.cmdReadBarcode)
        Me.Controls.Add(Me.cmdPayLater)
        Me.Controls.Add(Me.cboExtLevel)
        Me.Controls.Add(Me.txtDisplay)
        Me.Controls.Add(Me.cmdExtension)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdReload)
        Me.Controls.Add(Me.cmdReadKC)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmReload"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "Rechargement SkiBadge"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
