Imports GBasic

''' <summary>
''' The configurator side of the sale automaton: the sale channel's settings (DALTALIN's Config), the
''' catalogue import (004's GImporter) into the local model (the main data base), the device
''' configuration (INI\GAutomat.ini) and the catalogues enabled for sale. Each call returns its
''' result; on failure GetLastError tells why.
''' </summary>
Public Class GDTAConfigurator
    ''' <summary>
    ''' Says which step of GetCatalogInfos stopped it: opening, writing the channel settings, or the
    ''' inventory service call.
    ''' </summary>
    Public Enum GetCatalogInfosStatusEnum
        Success
        InitFailed
        ConfigFailed
        ServiceFailed
    End Enum

    ''' <summary>
    ''' Result of CheckImportNeeded. For the last three values, LastError holds the message.
    ''' </summary>
    Public Enum CheckImportNeededEnum
        No_Import_Needed
        Yes_Import_Needed
        Init_Failed
        Connection_Failed
        Check_Failed
    End Enum

    ''' <summary>A message of the import or the device configuration, for the caller's log.</summary>
    Public Shared Event ImportEvent(ByVal message As String)

    ''' <summary>
    ''' Shared by all calls. Init clears it on entry, so it holds the failure of the latest call and
    ''' is empty after a success.
    ''' </summary>
    Private Shared LastError As String = ""
    ''' <summary>
    ''' Stays Nothing until Init fully succeeds. After that, Init returns at once, so the set-up
    ''' runs once per process.
    ''' </summary>
    Private Shared AccessControl As DALTALIN.GAccessControlDTA

    ''' <summary>
    ''' Creates a new GBGlobal on every read.
    ''' </summary>
    Private Shared ReadOnly Property GB() As GGBasic
        Get
            Return (New GBGlobal).GB
        End Get
    End Property

    Public Shared ReadOnly Property GPath() As String
        Get
            Return GB.GPath
        End Get
    End Property

    Public Shared Function GetLastError() As String
        Return LastError
    End Function

    ''' <summary>
    ''' Stores the message and returns False, so a caller can write Return Fail(...).
    ''' </summary>
    Private Shared Function Fail(ByVal Msg As String) As Boolean
        LastError = Msg
        Return False
    End Function

    ''' <summary>Opens DALTALIN (the access control of this automaton) and the main data base once.</summary>
    Private Shared Function Init() As Boolean
        LastError = ""
        ' A failed first attempt leaves AccessControl Nothing, so the next call retries the whole
        ' set-up.
        If AccessControl IsNot Nothing Then Return True
        Dim ac As New DALTALIN.GAccessControlDTA
        If Not ac.Init() Then Return Fail("DALTALIN init failed: " & GB.Error.message.Message)
        If Not (New GData.GDGlobal).GD.Init() Then Return Fail("Data base init failed: " & (New GData.GDGlobal).GD.Error.message.Message)
        ' The access control is made current only after both the access control and the data base
        ' have initialised.
        GSDControl.GAccessControl.CurrentAccessControl = ac
        AccessControl = ac
        Return True
    End Function

    Public Shared Function GetSaleChannelConfig() As SaleChannelConfig
        ' Nothing is returned both for a failed Init and for a missing Config or short name; only
        ' the Init failure sets LastError.
        If Not Init() Then Return Nothing
        Dim cfg As DALTALIN.GCConfig = DALTALIN.GDataProxy.GetConfig()
        If cfg Is Nothing OrElse String.IsNullOrEmpty(cfg.ShortName) Then Return Nothing
        ' EncodeAtReader is True only when the stored encoding mode is Keycard.
        ' ReadSerialNumberOnly comes from the device INI, not from the Config.
        Return New SaleChannelConfig(cfg.ShortName, cfg.UserName, cfg.Password, cfg.BaseServiceURL, cfg.EncodingMode = GSDControl.GAccessControl.EncodingModeEnum.Keycard, cfg.PointOfSaleName, cfg.WorkingClient, ReadSerialNumberOnly())
    End Function

    ''' <summary>Writes the sale channel's settings into DALTALIN's Config, which the services are built from.</summary>
    Private Shared Function SetSaleChannelConfig(ByVal Config As SaleChannelConfig) As Boolean
        Dim cfg As DALTALIN.GCConfig = DALTALIN.GDataProxy.GetConfig()
        If cfg Is Nothing Then Return Fail("DALTALIN Config not found")
        cfg.ShortName = Config.ShortName
        cfg.UserName = Config.UserName
        cfg.Password = Config.Password
        cfg.BaseServiceURL = Config.BaseURL
        cfg.PointOfSaleName = Config.PointOfSaleName
        cfg.WorkingClient = Config.WorkingClient
        ' The box says Keycard or not: checked sets Keycard, unchecked turns only Keycard into Layers (BarCodeCard stays).
        If Config.EncodeAtReader Then
            cfg.EncodingMode = GSDControl.GAccessControl.EncodingModeEnum.Keycard
        ElseIf cfg.EncodingMode = GSDControl.GAccessControl.EncodingModeEnum.Keycard Then
            cfg.EncodingMode = GSDControl.GAccessControl.EncodingModeEnum.Layers
        End If
        ' Nothing is persisted until Update succeeds; the fields above only change the object in
        ' memory.
        If Not cfg.Update() Then Return Fail("Config update failed: " & GB.Error.message.Message)
        Return True
    End Function

    ''' <summary>
    ''' Catalogs is assigned only on Success; on any other status it keeps what the caller passed
    ''' in. The channel settings are written before the service is asked.
    ''' </summary>
    Public Shared Function GetCatalogInfos(ByVal Config As SaleChannelConfig, ByRef Catalogs As Catalog()) As GetCatalogInfosStatusEnum
        If Not Init() Then Return GetCatalogInfosStatusEnum.InitFailed
        If Not SetSaleChannelConfig(Config) Then Return GetCatalogInfosStatusEnum.ConfigFailed
        Try
            ' Any exception from the service call or the local lookups becomes ServiceFailed, with
            ' its message kept in LastError.
            Dim response = DALTALIN.GAccessControlDTA.GetInventoryService().GetCatalogInfos(New DALTALIN.InventoryService.GetCatalogInfosRequest)
            Dim list As New List(Of Catalog)
            If response.CatalogInfos IsNot Nothing Then
                For Each info In response.CatalogInfos
                    Dim local = DALTALIN.GContractorCatalogue.GetContractor(CompanyCode(), New GBString(info.CatalogId))
                    ' Each catalogue the service lists is matched with its local contractor
                    ' record. One with no local record gets an empty version and is not for sale.
                    list.Add(New Catalog With {.Id = info.CatalogId, .Name = info.Name, .SaleEnabled = local IsNot Nothing AndAlso local.SaleEnabled.Value, .Version = If(local Is Nothing, "", local.CatalogVersion.Value)})
                Next
            End If
            ' A missing CatalogInfos list gives an empty array, not Nothing.
            Catalogs = list.ToArray()
        Catch ex As Exception
            LastError = ex.Message
            Return GetCatalogInfosStatusEnum.ServiceFailed
        End Try
        Return GetCatalogInfosStatusEnum.Success
    End Function

    ''' <summary>The company the catalogues are imported into.</summary>
    Private Shared Function CompanyCode() As GBString
        ' FindCompany runs on every call, before the company's code is read.
        GarsaRen.GGlobal.GDTAI.FindCompany()
        Return GarsaRen.GGlobal.GDTAI.Company.Code
    End Function

    ''' <summary>
    ''' The steps must run in this order: reset the model if asked, write the channel settings,
    ''' write the devices, then import. The first step that fails stops the rest, and the steps
    ''' before it stay done.
    ''' </summary>
    Public Shared Function Import(ByVal ResetModel As Boolean, ByVal Device As DeviceConfig, ByVal Config As SaleChannelConfig, ByVal Deposit As Boolean) As Boolean
        If Not Init() Then Return False
        If ResetModel AndAlso Not CreateModel() Then Return False
        If Not SetSaleChannelConfig(Config) Then Return False
        If Not ChangeDeviceConfig(Device, Config.ReadSerialNumberOnly) Then Return False
        Dim importer As New GarsaRen.GImporter(Deposit)
        ' While the import runs, its messages and errors are relayed through ImportEvent. The
        ' Finally detaches both handlers whether Import returns, fails or throws.
        AddHandler importer.MessageEvent, AddressOf OnImportMessage
        AddHandler importer.ErrorEvent, AddressOf OnImportError
        Try
            If Not importer.Import() Then Return Fail(GarsaRen.GGlobal.GDTAI.Error.message.Message)
        Catch ex As Exception
            ' ex.ToString keeps the stack trace in LastError, unlike the ex.Message kept by
            ' GetCatalogInfos.
            Return Fail(ex.ToString())
        Finally
            RemoveHandler importer.MessageEvent, AddressOf OnImportMessage
            RemoveHandler importer.ErrorEvent, AddressOf OnImportError
        End Try
        Return True
    End Function

    Private Shared Sub OnImportMessage(ByVal message As String)
        RaiseEvent ImportEvent(message)
    End Sub

    ''' <summary>A critical error of the import (the item it stopped at and why), for the caller's log.</summary>
    Private Shared Sub OnImportError(ByVal Err As GError)
        RaiseEvent ImportEvent("Error: " & Err.Info & ": " & Err.message.Message)
    End Sub

    ''' <summary>Makes the local model anew: the main data base from its script, no catalogue imported.</summary>
    Public Shared Function CreateModel() As Boolean
        If Not Init() Then Return False
        Dim gd As GData.GGData = (New GData.GDGlobal).GD
        If Not gd.CreateModel() Then Return Fail("CreateModel failed: " & gd.Error.message.Message)
        ' The catalogues stay known but count as not imported and not sold until the next import.
        Dim cats = DALTALIN.GContractorCatalogue.GetAllContractors(CompanyCode())
        If cats IsNot Nothing Then
            For Each cat In cats
                cat.CatalogVersion.Value = ""
                cat.SaleEnabled.Value = False
                cat.Update(True)
            Next
        End If
        ' Both Reset calls come last, after the model and the catalogue records have been
        ' rewritten.
        GarsaRen.GGlobal.GDTAI.Reset()
        DALTALIN.GDataProxy.Reset()
        Return True
    End Function

    Private Shared Function DeviceIni() As GConfig
        Dim cfg As New GConfig
        ' Opens the device settings file under GPath each time it is called.
        cfg.Init(GPath & "\INI\GAutomat.ini")
        Return cfg
    End Function

    Private Shared Function ReadSerialNumberOnly() As Boolean
        Dim s As String = ""
        DeviceIni().ReadString("KeyDetector", "ReadSerialNumberOnly", "False", s)
        ' Gives False when the key is missing. ChangeDeviceConfig stores the value with CStr,
        ' whose text CBool reads back.
        Return CBool(s)
    End Function

    ''' <summary>Writes the devices the automaton drives into INI\GAutomat.ini, where its sale side reads them.</summary>
    Public Shared Function ChangeDeviceConfig(ByVal Device As DeviceConfig, ByVal ReadSerialNumberOnly As Boolean) As Boolean
        Dim ini As GConfig = DeviceIni()
        ' AndAlso stops at the first write that fails, so the later keys keep their old values.
        Dim ok As Boolean = ini.WriteString("Printer", "Type", Device.PrinterType.ToString()) _
            AndAlso ini.WriteString("Printer", "SerialPort", CStr(Device.SerialPort)) _
            AndAlso ini.WriteString("Printer", "RotatePrint", CStr(Device.RotatePrint)) _
            AndAlso ini.WriteString("Printer", "Stack1", Device.Stack1.ToString()) _
            AndAlso ini.WriteString("Printer", "Stack2", Device.Stack2.ToString()) _
            AndAlso ini.WriteString("KeyDetector", "Model", Device.KDModel.ToString()) _
            AndAlso ini.WriteString("KeyDetector", "GateExtPort", CStr(Device.KDGateExt)) _
            AndAlso ini.WriteString("KeyDetector", "ReadSerialNumberOnly", CStr(ReadSerialNumberOnly))
        If Not ok Then Return Fail("Cannot write " & ini.FileName)
        ' Logged through ImportEvent even when this is called outside an import.
        RaiseEvent ImportEvent("Device config written to " & ini.FileName & ": " & Device.PrinterType.ToString() & ", port " & Device.SerialPort & ", " & Device.KDModel.ToString())
        Return True
    End Function

    ''' <summary>
    ''' Connects first, then asks CheckContractors. True gives Yes_Import_Needed. False with
    ''' nothingToDo set gives No_Import_Needed. Any other False gives Check_Failed.
    ''' </summary>
    Public Shared Function CheckImportNeeded() As CheckImportNeededEnum
        If Not Init() Then Return CheckImportNeededEnum.Init_Failed
        Dim importer As New GarsaRen.GImporter(False)
        AddHandler importer.MessageEvent, AddressOf OnImportMessage
        AddHandler importer.ErrorEvent, AddressOf OnImportError
        Try
            If Not importer.Connect() Then
                LastError = GarsaRen.GGlobal.GDTAI.Error.message.Message
                Return CheckImportNeededEnum.Connection_Failed
            End If
            Dim nothingToDo As Boolean
            ' The handlers attached above are removed in the Finally on every return path, as in
            ' Import.
            If importer.CheckContractors(True, nothingToDo) Then Return CheckImportNeededEnum.Yes_Import_Needed
            If nothingToDo Then Return CheckImportNeededEnum.No_Import_Needed
            LastError = GarsaRen.GGlobal.GDTAI.Error.message.Message
            Return CheckImportNeededEnum.Check_Failed
        Finally
            RemoveHandler importer.MessageEvent, AddressOf OnImportMessage
            RemoveHandler importer.ErrorEvent, AddressOf OnImportError
        End Try
    End Function

    Public Shared Function GetCatalogs() As Catalog()
        If Not Init() Then Return Nothing
        ' Reads the local contractor records, not the service, so versions and sale flags are as
        ' the last import, CreateModel or SetCatalogsEnabledForSale left them.
        Dim cats = DALTALIN.GContractorCatalogue.GetAllContractors(CompanyCode())
        If cats Is Nothing Then
            ' Only LastError is wanted from Fail here, because this function returns Nothing, not
            ' a Boolean.
            Fail(GB.Error.message.Message)
            Return Nothing
        End If
        Return cats.Select(Function(c) New Catalog With {.Id = c.CatalogId.Value, .Name = c.Name.Value, .Version = c.CatalogVersion.Value, .SaleEnabled = c.SaleEnabled.Value}).ToArray()
    End Function

    ''' <summary>Enables the catalogues whose ids are given for sale and disables the others.</summary>
    Public Shared Function SetCatalogsEnabledForSale(ByVal CatalogIds As String()) As Boolean
        If Not Init() Then Return False
        Dim cats = DALTALIN.GContractorCatalogue.GetAllContractors(CompanyCode())
        If cats Is Nothing Then Return Fail(GB.Error.message.Message)
        For Each c In cats
            ' Ids are compared exactly with the stored CatalogId. A given id with no local record
            ' is ignored, and an empty array disables every catalogue.
            c.SaleEnabled.Value = CatalogIds.Contains(c.CatalogId.Value)
            ' Stops at the first update that fails; catalogues updated before it keep their new
            ' flag.
            If Not c.Update(True) Then Return Fail(GB.Error.message.Message)
        Next
        ' Runs once all records are saved, as in CreateModel.
        DALTALIN.GDataProxy.Reset()
        Return True
    End Function
End Class
