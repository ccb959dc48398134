<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.fraSaleChannelConfig = New System.Windows.Forms.GroupBox()
        Me.txtWorkingClient = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkReadSerialNumberOnly = New System.Windows.Forms.CheckBox()
        Me.txtPointOfSaleName = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.chkEncodeAtReader = New System.Windows.Forms.CheckBox()
        Me.txtBaseURL = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.txtUserName = New System.Windows.Forms.TextBox()
        Me.txtShortName = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.lblSaleChannelCode = New System.Windows.Forms.Label()
        Me.cmdImport = New System.Windows.Forms.Button()
        Me.chkResetModel = New System.Windows.Forms.CheckBox()
        Me.txtDisplay = New System.Windows.Forms.TextBox()
        Me.fraDeviceConfig = New System.Windows.Forms.GroupBox()
        Me.panelEvolis = New System.Windows.Forms.Panel()
        Me.numKDGateExt = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblKDModel = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cboKDModel = New System.Windows.Forms.ComboBox()
        Me.cboStack1 = New System.Windows.Forms.ComboBox()
        Me.cboStack2 = New System.Windows.Forms.ComboBox()
        Me.cmbPrinter = New System.Windows.Forms.ComboBox()
        Me.cmdMakeDeviceConfig = New System.Windows.Forms.Button()
        Me.chkRotatePrint = New System.Windows.Forms.CheckBox()
        Me.numSerialPort = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkDeposit = New System.Windows.Forms.CheckBox()
        Me.cmdResetModel = New System.Windows.Forms.Button()
        Me.cmdCheckImportNeeded = New System.Windows.Forms.Button()
        Me.cmdGetCatalogs = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lstCatalogs = New System.Windows.Forms.CheckedListBox()
        Me.cmdUpdateCatalogs = New System.Windows.Forms.Button()
        Me.cmdGetCatalogInfos = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.fraSaleChannelConfig.SuspendLayout()
        Me.fraDeviceConfig.SuspendLayout()
        Me.panelEvolis.SuspendLayout()
        CType(Me.numKDGateExt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numSerialPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'fraSaleChannelConfig
        '
        Me.fraSaleChannelConfig.Controls.Add(Me.txtWorkingClient)
        Me.fraSaleChannelConfig.Controls.Add(Me.Label7)
        Me.fraSaleChannelConfig.Controls.Add(Me.chkReadSerialNumberOnly)
        Me.fraSaleChannelConfig.Controls.Add(Me.txtPointOfSaleName)
        Me.fraSaleChannelConfig.Controls.Add(Me.Label6)
        Me.fraSaleChannelConfig.Controls.Add(Me.chkEncodeAtReader)
        Me.fraSaleChannelConfig.Controls.Add(Me.txtBaseURL)
        Me.fraSaleChannelConfig.Controls.Add(Me.Label1)
        Me.fraSaleChannelConfig.Controls.Add(Me.txtPassword)
        Me.fraSaleChannelConfig.Controls.Add(Me.txtUserName)
        Me.fraSaleChannelConfig.Controls.Add(Me.txtShortName)
        Me.fraSaleChannelConfig.Controls.Add(Me.lblPassword)
        Me.fraSaleChannelConfig.Controls.Add(Me.lblUserName)
        Me.fraSaleChannelConfig.Controls.Add(Me.lblSaleChannelCode)
        Me.fraSaleChannelConfig.Location = New System.Drawing.Point(12, 71)
        Me.fraSaleChannelConfig.Name = "fraSaleChannelConfig"
        Me.fraSaleChannelConfig.Size = New System.Drawing.Size(726, 249)
        Me.fraSaleChannelConfig.TabIndex = 1
        Me.fraSaleChannelConfig.TabStop = False
        Me.fraSaleChannelConfig.Text = "Sale Channel Config"
        '
        'txtWorkingClient
        '
        Me.txtWorkingClient.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "WorkingClient", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtWorkingClient.Location = New System.Drawing.Point(217, 134)
        Me.txtWorkingClient.MaxLength = 64
        Me.txtWorkingClient.Name = "txtWorkingClient"
        Me.txtWorkingClient.Size = New System.Drawing.Size(503, 20)
        Me.txtWorkingClient.TabIndex = 13
        Me.txtWorkingClient.Text = My.MySettings.Default.WorkingClient
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(16, 137)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(174, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "SalesChannel Name (proPOS only):"
        '
        'chkReadSerialNumberOnly
        '
        Me.chkReadSerialNumberOnly.AutoSize = True
        Me.chkReadSerialNumberOnly.Location = New System.Drawing.Point(19, 193)
        Me.chkReadSerialNumberOnly.Name = "chkReadSerialNumberOnly"
        Me.chkReadSerialNumberOnly.Size = New System.Drawing.Size(145, 17)
        Me.chkReadSerialNumberOnly.TabIndex = 11
        Me.chkReadSerialNumberOnly.Text = "Read Serial Number Only"
        Me.chkReadSerialNumberOnly.UseVisualStyleBackColor = True
        '
        'txtPointOfSaleName
        '
        Me.txtPointOfSaleName.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "PointOfSaleName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtPointOfSaleName.Location = New System.Drawing.Point(216, 108)
        Me.txtPointOfSaleName.MaxLength = 64
        Me.txtPointOfSaleName.Name = "txtPointOfSaleName"
        Me.txtPointOfSaleName.Size = New System.Drawing.Size(503, 20)
        Me.txtPointOfSaleName.TabIndex = 10
        Me.txtPointOfSaleName.Text = My.MySettings.Default.PointOfSaleName
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 111)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 13)
        Me.Label6.TabIndex = 9
        Me.Label6.Text = "Point of Sale:"
        '
        'chkEncodeAtReader
        '
        Me.chkEncodeAtReader.AutoSize = True
        Me.chkEncodeAtReader.Location = New System.Drawing.Point(18, 216)
        Me.chkEncodeAtReader.Name = "chkEncodeAtReader"
        Me.chkEncodeAtReader.Size = New System.Drawing.Size(389, 17)
        Me.chkEncodeAtReader.TabIndex = 8
        Me.chkEncodeAtReader.Text = "Encode at reader (encoding not done at Skibadge) - Should not be checked."
        Me.chkEncodeAtReader.UseVisualStyleBackColor = True
        '
        'txtBaseURL
        '
        Me.txtBaseURL.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "BaseURL", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtBaseURL.Location = New System.Drawing.Point(217, 164)
        Me.txtBaseURL.MaxLength = 255
        Me.txtBaseURL.Name = "txtBaseURL"
        Me.txtBaseURL.Size = New System.Drawing.Size(503, 20)
        Me.txtBaseURL.TabIndex = 7
        Me.txtBaseURL.Text = My.MySettings.Default.BaseURL
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 167)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Base URL:"
        '
        'txtPassword
        '
        Me.txtPassword.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "Password", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtPassword.Location = New System.Drawing.Point(217, 80)
        Me.txtPassword.MaxLength = 64
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.Size = New System.Drawing.Size(503, 20)
        Me.txtPassword.TabIndex = 5
        Me.txtPassword.Text = My.MySettings.Default.Password
        '
        'txtUserName
        '
        Me.txtUserName.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "UserName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtUserName.Location = New System.Drawing.Point(217, 51)
        Me.txtUserName.MaxLength = 64
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(503, 20)
        Me.txtUserName.TabIndex = 3
        Me.txtUserName.Text = My.MySettings.Default.UserName
        '
        'txtShortName
        '
        Me.txtShortName.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ShortName", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.txtShortName.Location = New System.Drawing.Point(217, 22)
        Me.txtShortName.MaxLength = 64
        Me.txtShortName.Name = "txtShortName"
        Me.txtShortName.Size = New System.Drawing.Size(503, 20)
        Me.txtShortName.TabIndex = 1
        Me.txtShortName.Text = My.MySettings.Default.ShortName
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(16, 83)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(56, 13)
        Me.lblPassword.TabIndex = 4
        Me.lblPassword.Text = "Password:"
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.Location = New System.Drawing.Point(16, 54)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(60, 13)
        Me.lblUserName.TabIndex = 2
        Me.lblUserName.Text = "UserName:"
        '
        'lblSaleChannelCode
        '
        Me.lblSaleChannelCode.AutoSize = True
        Me.lblSaleChannelCode.Location = New System.Drawing.Point(16, 25)
        Me.lblSaleChannelCode.Name = "lblSaleChannelCode"
        Me.lblSaleChannelCode.Size = New System.Drawing.Size(63, 13)
        Me.lblSaleChannelCode.TabIndex = 0
        Me.lblSaleChannelCode.Text = "ShortName:"
        '
        'cmdImport
        '
        Me.cmdImport.Location = New System.Drawing.Point(12, 12)
        Me.cmdImport.Name = "cmdImport"
        Me.cmdImport.Size = New System.Drawing.Size(95, 30)
        Me.cmdImport.TabIndex = 2
        Me.cmdImport.Text = "Import"
        Me.cmdImport.UseVisualStyleBackColor = True
        '
        'chkResetModel
        '
        Me.chkResetModel.AutoSize = True
        Me.chkResetModel.Checked = True
        Me.chkResetModel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkResetModel.Location = New System.Drawing.Point(113, 20)
        Me.chkResetModel.Name = "chkResetModel"
        Me.chkResetModel.Size = New System.Drawing.Size(83, 17)
        Me.chkResetModel.TabIndex = 3
        Me.chkResetModel.Text = "ResetModel"
        Me.chkResetModel.UseVisualStyleBackColor = True
        '
        'txtDisplay
        '
        Me.txtDisplay.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtDisplay.BackColor = System.Drawing.SystemColors.Window
        Me.txtDisplay.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDisplay.Location = New System.Drawing.Point(12, 607)
        Me.txtDisplay.Multiline = True
        Me.txtDisplay.Name = "txtDisplay"
        Me.txtDisplay.ReadOnly = True
        Me.txtDisplay.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtDisplay.Size = New System.Drawing.Size(829, 100)
        Me.txtDisplay.TabIndex = 10
        '
        'fraDeviceConfig
        '
        Me.fraDeviceConfig.Controls.Add(Me.panelEvolis)
        Me.fraDeviceConfig.Controls.Add(Me.cmbPrinter)
        Me.fraDeviceConfig.Controls.Add(Me.cmdMakeDeviceConfig)
        Me.fraDeviceConfig.Controls.Add(Me.chkRotatePrint)
        Me.fraDeviceConfig.Controls.Add(Me.numSerialPort)
        Me.fraDeviceConfig.Controls.Add(Me.Label3)
        Me.fraDeviceConfig.Controls.Add(Me.Label2)
        Me.fraDeviceConfig.Location = New System.Drawing.Point(12, 326)
        Me.fraDeviceConfig.Name = "fraDeviceConfig"
        Me.fraDeviceConfig.Size = New System.Drawing.Size(720, 161)
        Me.fraDeviceConfig.TabIndex = 11
        Me.fraDeviceConfig.TabStop = False
        Me.fraDeviceConfig.Text = "Device Config"
        '
        'panelEvolis
        '
        Me.panelEvolis.Controls.Add(Me.numKDGateExt)
        Me.panelEvolis.Controls.Add(Me.Label4)
        Me.panelEvolis.Controls.Add(Me.Label8)
        Me.panelEvolis.Controls.Add(Me.lblKDModel)
        Me.panelEvolis.Controls.Add(Me.Label5)
        Me.panelEvolis.Controls.Add(Me.cboKDModel)
        Me.panelEvolis.Controls.Add(Me.cboStack1)
        Me.panelEvolis.Controls.Add(Me.cboStack2)
        Me.panelEvolis.Location = New System.Drawing.Point(6, 48)
        Me.panelEvolis.Name = "panelEvolis"
        Me.panelEvolis.Size = New System.Drawing.Size(549, 84)
        Me.panelEvolis.TabIndex = 18
        '
        'numKDGateExt
        '
        Me.numKDGateExt.Location = New System.Drawing.Point(497, 4)
        Me.numKDGateExt.Name = "numKDGateExt"
        Me.numKDGateExt.Size = New System.Drawing.Size(38, 20)
        Me.numKDGateExt.TabIndex = 20
        Me.numKDGateExt.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 33)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(51, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Stack #1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(305, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(193, 13)
        Me.Label8.TabIndex = 19
        Me.Label8.Text = "Serial Port KD.Gate Ext (0 if no reload) :"
        '
        'lblKDModel
        '
        Me.lblKDModel.AutoSize = True
        Me.lblKDModel.Location = New System.Drawing.Point(3, 6)
        Me.lblKDModel.Name = "lblKDModel"
        Me.lblKDModel.Size = New System.Drawing.Size(25, 13)
        Me.lblKDModel.TabIndex = 17
        Me.lblKDModel.Text = "KD:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 13)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Stack #2"
        '
        'cboKDModel
        '
        Me.cboKDModel.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboKDModel.FormattingEnabled = True
        Me.cboKDModel.Location = New System.Drawing.Point(57, 3)
        Me.cboKDModel.Name = "cboKDModel"
        Me.cboKDModel.Size = New System.Drawing.Size(242, 21)
        Me.cboKDModel.TabIndex = 16
        '
        'cboStack1
        '
        Me.cboStack1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStack1.FormattingEnabled = True
        Me.cboStack1.Location = New System.Drawing.Point(57, 30)
        Me.cboStack1.Name = "cboStack1"
        Me.cboStack1.Size = New System.Drawing.Size(242, 21)
        Me.cboStack1.TabIndex = 11
        '
        'cboStack2
        '
        Me.cboStack2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboStack2.FormattingEnabled = True
        Me.cboStack2.Location = New System.Drawing.Point(57, 57)
        Me.cboStack2.Name = "cboStack2"
        Me.cboStack2.Size = New System.Drawing.Size(242, 21)
        Me.cboStack2.TabIndex = 12
        '
        'cmbPrinter
        '
        Me.cmbPrinter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPrinter.FormattingEnabled = True
        Me.cmbPrinter.Location = New System.Drawing.Point(63, 22)
        Me.cmbPrinter.Name = "cmbPrinter"
        Me.cmbPrinter.Size = New System.Drawing.Size(242, 21)
        Me.cmbPrinter.TabIndex = 15
        '
        'cmdMakeDeviceConfig
        '
        Me.cmdMakeDeviceConfig.Location = New System.Drawing.Point(591, 19)
        Me.cmdMakeDeviceConfig.Name = "cmdMakeDeviceConfig"
        Me.cmdMakeDeviceConfig.Size = New System.Drawing.Size(123, 30)
        Me.cmdMakeDeviceConfig.TabIndex = 14
        Me.cmdMakeDeviceConfig.Text = "Make Device Config"
        Me.cmdMakeDeviceConfig.UseVisualStyleBackColor = True
        '
        'chkRotatePrint
        '
        Me.chkRotatePrint.AutoSize = True
        Me.chkRotatePrint.Location = New System.Drawing.Point(12, 138)
        Me.chkRotatePrint.Name = "chkRotatePrint"
        Me.chkRotatePrint.Size = New System.Drawing.Size(121, 17)
        Me.chkRotatePrint.TabIndex = 8
        Me.chkRotatePrint.Text = "Rotate Printing 180°"
        Me.chkRotatePrint.UseVisualStyleBackColor = True
        '
        'numSerialPort
        '
        Me.numSerialPort.Location = New System.Drawing.Point(503, 23)
        Me.numSerialPort.Name = "numSerialPort"
        Me.numSerialPort.Size = New System.Drawing.Size(38, 20)
        Me.numSerialPort.TabIndex = 7
        Me.numSerialPort.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(311, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(120, 13)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Serial Port KeyDetector:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Printer:"
        '
        'chkDeposit
        '
        Me.chkDeposit.AutoSize = True
        Me.chkDeposit.Location = New System.Drawing.Point(18, 48)
        Me.chkDeposit.Name = "chkDeposit"
        Me.chkDeposit.Size = New System.Drawing.Size(62, 17)
        Me.chkDeposit.TabIndex = 12
        Me.chkDeposit.Text = "Deposit"
        Me.chkDeposit.UseVisualStyleBackColor = True
        '
        'cmdResetModel
        '
        Me.cmdResetModel.Location = New System.Drawing.Point(494, 12)
        Me.cmdResetModel.Name = "cmdResetModel"
        Me.cmdResetModel.Size = New System.Drawing.Size(95, 30)
        Me.cmdResetModel.TabIndex = 13
        Me.cmdResetModel.Text = "Reset Model"
        Me.cmdResetModel.UseVisualStyleBackColor = True
        '
        'cmdCheckImportNeeded
        '
        Me.cmdCheckImportNeeded.Location = New System.Drawing.Point(364, 12)
        Me.cmdCheckImportNeeded.Name = "cmdCheckImportNeeded"
        Me.cmdCheckImportNeeded.Size = New System.Drawing.Size(124, 30)
        Me.cmdCheckImportNeeded.TabIndex = 14
        Me.cmdCheckImportNeeded.Text = "Check Import Needed"
        Me.cmdCheckImportNeeded.UseVisualStyleBackColor = True
        '
        'cmdGetCatalogs
        '
        Me.cmdGetCatalogs.Location = New System.Drawing.Point(6, 19)
        Me.cmdGetCatalogs.Name = "cmdGetCatalogs"
        Me.cmdGetCatalogs.Size = New System.Drawing.Size(174, 28)
        Me.cmdGetCatalogs.TabIndex = 15
        Me.cmdGetCatalogs.Text = "Get Catalogs"
        Me.cmdGetCatalogs.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstCatalogs)
        Me.GroupBox1.Controls.Add(Me.cmdUpdateCatalogs)
        Me.GroupBox1.Controls.Add(Me.cmdGetCatalogs)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 493)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(720, 108)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Catalogs"
        '
        'lstCatalogs
        '
        Me.lstCatalogs.FormattingEnabled = True
        Me.lstCatalogs.Location = New System.Drawing.Point(186, 19)
        Me.lstCatalogs.Name = "lstCatalogs"
        Me.lstCatalogs.Size = New System.Drawing.Size(528, 79)
        Me.lstCatalogs.TabIndex = 18
        '
        'cmdUpdateCatalogs
        '
        Me.cmdUpdateCatalogs.Location = New System.Drawing.Point(9, 53)
        Me.cmdUpdateCatalogs.Name = "cmdUpdateCatalogs"
        Me.cmdUpdateCatalogs.Size = New System.Drawing.Size(171, 28)
        Me.cmdUpdateCatalogs.TabIndex = 17
        Me.cmdUpdateCatalogs.Text = "Set Catalogs Enabled for Sale"
        Me.cmdUpdateCatalogs.UseVisualStyleBackColor = True
        '
        'cmdGetCatalogInfos
        '
        Me.cmdGetCatalogInfos.Location = New System.Drawing.Point(215, 12)
        Me.cmdGetCatalogInfos.Name = "cmdGetCatalogInfos"
        Me.cmdGetCatalogInfos.Size = New System.Drawing.Size(143, 30)
        Me.cmdGetCatalogInfos.TabIndex = 16
        Me.cmdGetCatalogInfos.Text = "GetCatalogInfos"
        Me.cmdGetCatalogInfos.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(772, 571)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(69, 30)
        Me.cmdClear.TabIndex = 17
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 719)
        Me.Controls.Add(Me.cmdClear)
        Me.Controls.Add(Me.cmdGetCatalogInfos)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdCheckImportNeeded)
        Me.Controls.Add(Me.cmdResetModel)
        Me.Controls.Add(Me.chkDeposit)
        Me.Controls.Add(Me.fraDeviceConfig)
        Me.Controls.Add(Me.txtDisplay)
        Me.Controls.Add(Me.chkResetModel)
        Me.Controls.Add(Me.cmdImport)
        Me.Controls.Add(Me.fraSaleChannelConfig)
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.Text = "DTA Configurator"
        Me.fraSaleChannelConfig.ResumeLayout(False)
        Me.fraSaleChannelConfig.PerformLayout()
        Me.fraDeviceConfig.ResumeLayout(False)
        Me.fraDeviceConfig.PerformLayout()
        Me.panelEvolis.ResumeLayout(False)
        Me.panelEvolis.PerformLayout()
        CType(Me.numKDGateExt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numSerialPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents fraSaleChannelConfig As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtShortName As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents lblSaleChannelCode As System.Windows.Forms.Label
    Friend WithEvents cmdImport As System.Windows.Forms.Button
    Friend WithEvents chkResetModel As System.Windows.Forms.CheckBox
    Friend WithEvents txtDisplay As System.Windows.Forms.TextBox
    Friend WithEvents fraDeviceConfig As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numSerialPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkRotatePrint As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeposit As System.Windows.Forms.CheckBox
    Friend WithEvents cmdResetModel As System.Windows.Forms.Button
    Friend WithEvents chkEncodeAtReader As System.Windows.Forms.CheckBox
    Friend WithEvents cboStack2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboStack1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdMakeDeviceConfig As System.Windows.Forms.Button
    Friend WithEvents cmdCheckImportNeeded As System.Windows.Forms.Button
    Friend WithEvents cmbPrinter As System.Windows.Forms.ComboBox
    Friend WithEvents cmdGetCatalogs As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdUpdateCatalogs As System.Windows.Forms.Button
    Friend WithEvents lstCatalogs As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtPointOfSaleName As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtBaseURL As System.Windows.Forms.TextBox
    Friend WithEvents cmdGetCatalogInfos As System.Windows.Forms.Button
    Friend WithEvents txtWorkingClient As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents chkReadSerialNumberOnly As System.Windows.Forms.CheckBox
    Friend WithEvents lblKDModel As System.Windows.Forms.Label
    Friend WithEvents cboKDModel As System.Windows.Forms.ComboBox
    Friend WithEvents panelEvolis As System.Windows.Forms.Panel
    Friend WithEvents numKDGateExt As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmdClear As System.Windows.Forms.Button

End Class
