' Windows Forms front end for GDTAConfigurator: it reads sale-channel and device settings from the
' form's controls, passes them to the configurator's shared operations, and writes each outcome to
' the txtDisplay log. Most handlers follow the same steps: show a wait cursor, make one
' configurator call, restore the cursor, then log either a success line or the text from
' GetLastError. Import, ChangeDeviceConfig and CheckImportNeeded attach HandleImportEvent only for
' the length of the call, so the configurator's progress messages appear in the log while it
' works. The catalog checklist is filled from Catalog arrays, each item checked according to
' SaleEnabled, and the checked items are later sent back as a list of Ids. The printer choice is
' saved on close and restored when the form is shown.
Imports GAutomat

Public Class frmMain
    ''' <summary>
    ''' Appends CRLF so every message gets its own log line; all other output, including ImportEvent
    ''' messages, ends up here.
    ''' </summary>
    Public Sub Display(ByVal msg As String)
        txtDisplay.AppendText(msg + vbCrLf)
    End Sub
    ''' <summary>
    ''' Formats the arguments before logging, e.g. Display("{0} catalogs found.", 3) writes "3
    ''' catalogs found.".
    ''' </summary>
    Private Sub Display(ByVal format As String, ByVal ParamArray params As Object())
        Display(String.Format(format, params))
    End Sub
    Private Sub ClearDisplay()
        txtDisplay.ResetText()
    End Sub
    ''' <summary>
    ''' Its signature matches ImportEvent, so it can be attached to the configurator's shared event
    ''' while a call runs.
    ''' </summary>
    Private Sub HandleImportEvent(ByVal message As String)
        Display(message)
    End Sub
    Private Sub cmdImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImport.Click
        ' A new SaleChannelConfig is built from the text boxes on every click, so any edits not
        ' yet stored are used for this import; the argument order must match the constructor.
        Dim config As New GAutomat.SaleChannelConfig(txtShortName.Text, txtUserName.Text, txtPassword.Text, txtBaseURL.Text, chkEncodeAtReader.Checked, txtPointOfSaleName.Text, txtWorkingClient.Text, chkReadSerialNumberOnly.Checked)
        Me.Cursor = Cursors.WaitCursor
        lstCatalogs.Items.Clear()
        ' The handler is attached just before the call and detached right after, so only messages
        ' raised during this import reach the log and the form does not stay subscribed to the
        ' shared event.
        AddHandler GDTAConfigurator.ImportEvent, AddressOf HandleImportEvent
        Dim success As Boolean = GDTAConfigurator.Import(chkResetModel.Checked, GetDeviceConfig(), config, chkDeposit.Checked)
        RemoveHandler GDTAConfigurator.ImportEvent, AddressOf HandleImportEvent
        ' After a successful import the checklist is reloaded through GetCatalogs, which also logs
        ' the catalog count.
        If success Then
            GetCatalogs()
        End If
        Me.Cursor = Cursors.Default
        If success Then
            Display("Import successful.")
        Else
            Display("Import FAILED: " + GDTAConfigurator.GetLastError())
        End If
    End Sub
    Private Sub cmdGetCatalogInfos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetCatalogInfos.Click
        Dim config As New GAutomat.SaleChannelConfig(txtShortName.Text, txtUserName.Text, txtPassword.Text, txtBaseURL.Text, chkEncodeAtReader.Checked, txtPointOfSaleName.Text, txtWorkingClient.Text, chkReadSerialNumberOnly.Checked)
        Me.Cursor = Cursors.WaitCursor
        lstCatalogs.Items.Clear()
        ' Starts as Nothing and is only read when the returned status is Success.
        Dim catalogs As GAutomat.Catalog() = Nothing
        Dim ret = GDTAConfigurator.GetCatalogInfos(config, catalogs)
        Me.Cursor = Cursors.Default
        If ret <> GDTAConfigurator.GetCatalogInfosStatusEnum.Success Then
            Display("GetCatalogInfos FAILED: " + ret.ToString() + " - " + GDTAConfigurator.GetLastError())
        Else
            Display("{0} catalogs found.", catalogs.Length)
            lstCatalogs.Items.Clear()
            For Each cat In catalogs
                ' Items.Add returns the new item's index, and SetItemChecked uses it so the check
                ' mark mirrors the catalog's SaleEnabled flag.
                Dim item = lstCatalogs.Items.Add(cat)
                lstCatalogs.SetItemChecked(item, cat.SaleEnabled)
            Next
        End If
    End Sub
    Private Function GetDeviceConfig() As GAutomat.DeviceConfig
        ' Reads every device control when it is called, including disabled ones, so a greyed-out
        ' serial port or gate value is still passed; arguments run printer, serial port, rotation,
        ' stack 1, stack 2, key detector model, gate extension.
        Return New DeviceConfig(CType(cmbPrinter.SelectedItem, GAutomat.GDeclaration.EAutPrinterType), CInt(numSerialPort.Value), chkRotatePrint.Checked, DirectCast(cboStack1.SelectedItem, MediaType), DirectCast(cboStack2.SelectedItem, MediaType), DirectCast(cboKDModel.SelectedItem, EvoKDModel), CInt(numKDGateExt.Value))
    End Function
    Private Sub cmdResetModel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResetModel.Click
        Me.Cursor = Cursors.WaitCursor
        ' No ImportEvent handler is attached here, so the log shows only the final result.
        Dim success As Boolean = GDTAConfigurator.CreateModel()
        Me.Cursor = Cursors.Default
        If success Then
            Display("Reset successful.")
        Else
            Display("Reset FAILED: " + GDTAConfigurator.GetLastError())
        End If
    End Sub
    Private Sub frmMain_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Both stacks offer L and XL; stack 1 defaults to L at index 0 and stack 2 to XL at index
        ' 1.
        cboStack1.Items.Add(GAutomat.MediaType.L)
        cboStack1.Items.Add(GAutomat.MediaType.XL)
        cboStack1.SelectedIndex = 0
        cboStack2.Items.Add(GAutomat.MediaType.L)
        cboStack2.Items.Add(GAutomat.MediaType.XL)
        cboStack2.SelectedIndex = 1
        chkRotatePrint.Checked = True
        cmbPrinter.Items.Add(GAutomat.GDeclaration.EAutPrinterType.Evolis)
        cmbPrinter.Items.Add(GAutomat.GDeclaration.EAutPrinterType.Magicard_Enduro_PLUS)
        cmbPrinter.Items.Add(GAutomat.GDeclaration.EAutPrinterType.Magicard_Rio_2)
        cmbPrinter.Items.Add(GAutomat.GDeclaration.EAutPrinterType.Zebra_P430_P330)
        cmbPrinter.Items.Add(GAutomat.GDeclaration.EAutPrinterType.zebra_ZXP3)
        cmbPrinter.Items.Add(GAutomat.GDeclaration.EAutPrinterType.JaiElegance)
        cmbPrinter.Items.Add(GAutomat.GDeclaration.EAutPrinterType.PrimaID_PV25)
        cmbPrinter.Items.Add(GAutomat.GDeclaration.EAutPrinterType.Bodet)
        cmbPrinter.Items.Add(GAutomat.GDeclaration.EAutPrinterType.UCP_ICP50)
        ' Restores the index saved in FormClosing; setting SelectedIndex raises
        ' cmbPrinter_SelectedIndexChanged, which applies the matching visibility and enabled
        ' states.
        cmbPrinter.SelectedIndex = My.Settings.SelectedPrinter

        cboKDModel.Items.Add(EvoKDModel.KeyDetector)
        cboKDModel.Items.Add(EvoKDModel.KeyDetectorEvoMAX)
        ' The enum value's underlying number is used as the list index, and the items are added in
        ' enum order.
        cboKDModel.SelectedIndex = EvoKDModel.KeyDetector

        Me.Text = "DTA Configurator: " + GDTAConfigurator.GPath
        Me.Cursor = Cursors.WaitCursor
        InitConfigACDTA()
        Me.Cursor = Cursors.Default
    End Sub
    Public Sub InitConfigACDTA()
        ' When no stored config is returned, the fields keep their designer values.
        Dim cfg As GAutomat.SaleChannelConfig = GDTAConfigurator.GetSaleChannelConfig()
        If cfg IsNot Nothing Then
            txtShortName.Text = cfg.ShortName
            txtWorkingClient.Text = cfg.WorkingClient
            txtUserName.Text = cfg.UserName
            txtBaseURL.Text = cfg.BaseURL
            txtPassword.Text = cfg.Password
            txtPointOfSaleName.Text = cfg.PointOfSaleName
            chkEncodeAtReader.Checked = cfg.EncodeAtReader
            chkReadSerialNumberOnly.Checked = cfg.ReadSerialNumberOnly
        End If
    End Sub
    Private Sub cmdMakeDeviceConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMakeDeviceConfig.Click
        Me.Cursor = Cursors.WaitCursor
        AddHandler GDTAConfigurator.ImportEvent, AddressOf HandleImportEvent
        ' Only device settings and the ReadSerialNumberOnly flag are passed; the sale-channel text
        ' fields are not used here.
        Dim success As Boolean = GDTAConfigurator.ChangeDeviceConfig(GetDeviceConfig(), chkReadSerialNumberOnly.Checked)
        RemoveHandler GDTAConfigurator.ImportEvent, AddressOf HandleImportEvent
        Me.Cursor = Cursors.Default
        If success Then
            Display("MakeDeviceConfig successful.")
        Else
            Display("MakeDeviceConfig FAILED: " + GDTAConfigurator.GetLastError())
        End If
    End Sub

    Private Sub cmdCheckImportNeeded_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckImportNeeded.Click
        Me.Cursor = Cursors.WaitCursor
        AddHandler GDTAConfigurator.ImportEvent, AddressOf HandleImportEvent
        Dim ret = GDTAConfigurator.CheckImportNeeded()
        RemoveHandler GDTAConfigurator.ImportEvent, AddressOf HandleImportEvent
        Me.Cursor = Cursors.Default
        ' Only the No and Yes results get their own messages; any other status is logged by name
        ' together with the configurator's last error.
        If ret = GDTAConfigurator.CheckImportNeededEnum.No_Import_Needed Then
            Display("CheckImportNeeded: No (catalogs are up to date)")
        ElseIf ret = GDTAConfigurator.CheckImportNeededEnum.Yes_Import_Needed Then
            Display("CheckImportNeeded: Yes (catalogs have changed)")
        Else
            Display("CheckImportNeeded: " + ret.ToString() + " - " + GDTAConfigurator.GetLastError())
        End If
    End Sub

    Private Sub cmbPrinter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPrinter.SelectedIndexChanged
        Dim printer As GAutomat.GDeclaration.EAutPrinterType = CType(cmbPrinter.SelectedItem, GAutomat.GDeclaration.EAutPrinterType)
        ' panelEvolis and the key detector model appear only for Evolis, rotation is offered for
        ' Evolis and Magicard Enduro PLUS, and the serial port for Evolis and both Zebra types;
        ' choosing Bodet, for example, disables all of these.
        panelEvolis.Visible = printer = GAutomat.GDeclaration.EAutPrinterType.Evolis
        If printer = GAutomat.GDeclaration.EAutPrinterType.Evolis Or printer = GAutomat.GDeclaration.EAutPrinterType.Magicard_Enduro_PLUS Then
            chkRotatePrint.Enabled = True
        Else
            chkRotatePrint.Enabled = False
        End If
        cboKDModel.Enabled = printer = GAutomat.GDeclaration.EAutPrinterType.Evolis
        If printer = GAutomat.GDeclaration.EAutPrinterType.Evolis Or printer = GAutomat.GDeclaration.EAutPrinterType.Zebra_P430_P330 Or printer = GAutomat.GDeclaration.EAutPrinterType.zebra_ZXP3 Then
            numSerialPort.Enabled = True
        Else
            numSerialPort.Enabled = False
        End If
    End Sub

    Private Sub cboKDModel_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKDModel.SelectedIndexChanged
        ' The gate extension number is enabled only for the EvoMAX key detector.
        numKDGateExt.Enabled = DirectCast(cboKDModel.SelectedItem, EvoKDModel) = EvoKDModel.KeyDetectorEvoMAX
    End Sub

    Private Sub cmdGetCatalogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetCatalogs.Click
        GetCatalogs()
    End Sub

    ''' <summary>
    ''' Used by both the Get Catalogs button and a successful import; a Nothing result means failure
    ''' and leaves the current list as it is.
    ''' </summary>
    Private Sub GetCatalogs()
        Dim catalogs As GAutomat.Catalog() = GDTAConfigurator.GetCatalogs()
        If catalogs Is Nothing Then
            Display("Error GetCatalogs: " + GDTAConfigurator.GetLastError())
        Else
            Display("{0} catalogs found.", catalogs.Length)
            lstCatalogs.Items.Clear()
            For Each cat In catalogs
                Dim item = lstCatalogs.Items.Add(cat)
                lstCatalogs.SetItemChecked(item, cat.SaleEnabled)
            Next
        End If
    End Sub

    Private Sub cmdUpdateCatalogs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdateCatalogs.Click
        ' Collects the Ids of the checked catalogs only, so catalogs that are unchecked are simply
        ' left out; if nothing is checked, an empty array is sent.
        Dim catIds As New List(Of String)()
        For Each c As GAutomat.Catalog In lstCatalogs.CheckedItems
            catIds.Add(c.Id)
        Next
        If Not GDTAConfigurator.SetCatalogsEnabledForSale(catIds.ToArray()) Then
            Display("SetCatalogsEnabledForSale Error: " + GDTAConfigurator.GetLastError())
        Else
            Display("done")
        End If
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        ' Clears the log the same way ClearDisplay does.
        txtDisplay.ResetText()
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Stores the printer index so that the next frmMain_Shown can restore it.
        My.Settings.SelectedPrinter = cmbPrinter.SelectedIndex
    End Sub

End Class
