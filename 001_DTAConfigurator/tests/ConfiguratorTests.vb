''' <summary>
''' The window's jobs through GDTAConfigurator as frmMain calls them, on a temporary copy of data/,
''' against the DTA stand-in services; then the import rules they rest on.
''' </summary>
Public Class ConfiguratorTests
    Implements IDisposable

    Private ReadOnly server As SoapHost.SoapServer
    Private ReadOnly Config As SaleChannelConfig
    Private ReadOnly Device As New DeviceConfig(GDeclaration.EAutPrinterType.Evolis, 3, True, MediaType.L, MediaType.XL, EvoKDModel.KeyDetector, 4)

    ''' <summary>One copy of data/ for the run: the program's folder is read once a process.</summary>
    Shared Sub New()
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "dtaconf-" & Guid.NewGuid().ToString("N"))
        Dim src As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "data"))
        For Each f As String In IO.Directory.GetFiles(src, "*", IO.SearchOption.AllDirectories)
            Dim target As String = IO.Path.Combine(dir, f.Substring(src.Length + 1))
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(target))
            IO.File.Copy(f, target)
        Next
        ' The main data base in this folder, not a data source another program saved.
        IO.File.WriteAllText(IO.Path.Combine(dir, "INI", "GData.ini"), "[Database]" & vbLf)
        Environment.SetEnvironmentVariable("GPATH", dir)
    End Sub

    Public Sub New()
        server = SoapHost.SoapServer.Start(0, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DtaServices.dll"))
        Config = New SaleChannelConfig("DEMO", "cashier", "secret", "http://127.0.0.1:" & server.Port, False, "POS1", "G7", False)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            server.Stop()
        Catch ex As ObjectDisposedException
        End Try
    End Sub

    Private Shared Function Model(ByVal Sql As String, Optional ByVal File As String = "DB/GData.mdb") As Object
        Using con As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(GDTAConfigurator.GPath, File)), cmd As New Mono.Data.Sqlite.SqliteCommand(Sql, con)
            con.Open()
            Return cmd.ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub EmptyConfigOrServiceDown_Refused()
        Dim infos As Catalog() = Nothing
        Dim empty As New SaleChannelConfig("", "", "", "", False, "", "", False)
        Assert.False(GDTAConfigurator.Import(False, Device, empty, False))
        Assert.True("The sale channel configuration is empty" = GDTAConfigurator.GetLastError(), GDTAConfigurator.GetLastError())
        server.Stop()
        Assert.Equal(GDTAConfigurator.GetCatalogInfosStatusEnum.ServiceFailed, GDTAConfigurator.GetCatalogInfos(Config, infos))
    End Sub

    <Fact>
    Public Sub ContractorWithoutCurrency_NotImported()
        Dim data As XDocument = XDocument.Load(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DtaCatalog.xml"))
        data.Descendants().Where(Function(e) e.Name.LocalName = "SupportedCurrencies" OrElse e.Name.LocalName = "DefaultCurrency").Remove()
        Dim file As String = IO.Path.Combine(GDTAConfigurator.GPath, "NoCurrency.xml")
        data.Save(file)
        Environment.SetEnvironmentVariable("DTA_CATALOG", file)
        Try
            Using other As SoapHost.SoapServer = SoapHost.SoapServer.Start(0, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DtaServices.dll"))
                Dim cfg As New SaleChannelConfig("DEMO", "cashier", "secret", "http://127.0.0.1:" & other.Port, False, "POS1", "G7", False)
                Assert.False(GDTAConfigurator.Import(True, Device, cfg, False))
                Assert.Equal("The contractor has no currency", GDTAConfigurator.GetLastError())
                Assert.Equal(GDTAConfigurator.CheckImportNeededEnum.Check_Failed, GDTAConfigurator.CheckImportNeeded())
            End Using
        Finally
            Environment.SetEnvironmentVariable("DTA_CATALOG", Nothing)
        End Try
    End Sub

    <Fact>
    Public Sub ValidityFromOrAndNotNodes()
        ' The day pass issued off peak (Not of the season Or the weekends), the weekend pass at peak.
        Dim file As String = IO.Path.Combine(GDTAConfigurator.GPath, "OrNot.xml")
        IO.File.WriteAllText(file, IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DtaCatalog.xml")).Replace(">SEASON</IssueValidityPeriodId>", ">OFFPEAK</IssueValidityPeriodId>").Replace(">SEASONWE</IssueValidityPeriodId>", ">PEAK</IssueValidityPeriodId>"))
        Environment.SetEnvironmentVariable("DTA_CATALOG", file)
        Try
            Using other As SoapHost.SoapServer = SoapHost.SoapServer.Start(0, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DtaServices.dll"))
                Dim cfg As New SaleChannelConfig("DEMO", "cashier", "secret", "http://127.0.0.1:" & other.Port, False, "POS1", "G7", False)
                Assert.True(GDTAConfigurator.Import(True, Device, cfg, False), GDTAConfigurator.GetLastError())
            End Using
            Const Periods As String = "SELECT COUNT(*) FROM Period p JOIN Calendar c ON c.Code=p.Calendar_Code WHERE c.ExternalRef="
            ' The season joined with the weekends it overlaps: 5 weekends before it, the season, 3 after.
            Assert.Equal(9L, Model(Periods & "'WINTER-PEAK'"))
            ' Off peak: the gaps between those 9 in the weekend series' window, one from the season's end to the next Saturday.
            Assert.Equal(10L, Model(Periods & "'WINTER-OFFPEAK'"))
            Assert.Equal(1L, Model(Periods & "'WINTER-OFFPEAK' AND p.StartDate='2027-04-15 00:00:00' AND p.EndDate='2027-04-17 08:00:00'"))
        Finally
            Environment.SetEnvironmentVariable("DTA_CATALOG", Nothing)
            GDTAConfigurator.CreateModel()
        End Try
    End Sub

    <Fact>
    Public Sub Jobs_FromTheWindow()
        Dim log As New List(Of String)
        AddHandler GDTAConfigurator.ImportEvent, AddressOf log.Add
        Try
            ' Start: the title's folder, the sale channel settings saved before.
            Assert.Equal(Environment.GetEnvironmentVariable("GPATH"), GDTAConfigurator.GPath)
            Assert.Equal("DEMO", GDTAConfigurator.GetSaleChannelConfig().ShortName)
            ' The server's catalogues, none imported yet.
            Dim infos As Catalog() = Nothing
            Assert.True(GDTAConfigurator.GetCatalogInfos(Config, infos) = GDTAConfigurator.GetCatalogInfosStatusEnum.Success, GDTAConfigurator.GetLastError())
            Assert.Equal("WINTER", Assert.Single(infos).Id)
            ' A read with the box unchecked keeps DALTALIN's BarCodeCard (1).
            Assert.Equal(1L, Model("SELECT EncodingMode FROM Config", "Db/DALTALIN.db"))
            Assert.Equal(GDTAConfigurator.CheckImportNeededEnum.Yes_Import_Needed, GDTAConfigurator.CheckImportNeeded())
            ' Import: tickets per consumer and price category with their prices, then nothing left to do.
            Assert.True(GDTAConfigurator.Import(True, Device, Config, False), GDTAConfigurator.GetLastError())
            Assert.Contains(log, Function(m) m.Contains("Winter"))
            ' The merchandise product gets its own product type: its ticket and price are imported, no error.
            Assert.Contains("Import done, errors: 0", log)
            Assert.Equal(20.0, Model("SELECT Price FROM Price p JOIN Ticket t ON t.Code=p.Ticket_Code WHERE t.ExternalRef='WINTER-CAP'"))
            Assert.Equal(1L, Model("SELECT EncodingMode FROM Config", "Db/DALTALIN.db"))
            ' Checked: Keycard (3); unchecked again turns Keycard into Layers (0).
            Assert.Equal(GDTAConfigurator.GetCatalogInfosStatusEnum.Success, GDTAConfigurator.GetCatalogInfos(New SaleChannelConfig("DEMO", "cashier", "secret", Config.BaseURL, True, "POS1", "G7", False), infos))
            Assert.Equal(3L, Model("SELECT EncodingMode FROM Config", "Db/DALTALIN.db"))
            Assert.Equal(GDTAConfigurator.GetCatalogInfosStatusEnum.Success, GDTAConfigurator.GetCatalogInfos(Config, infos))
            Assert.Equal(0L, Model("SELECT EncodingMode FROM Config", "Db/DALTALIN.db"))
            Assert.Equal(GDTAConfigurator.CheckImportNeededEnum.No_Import_Needed, GDTAConfigurator.CheckImportNeeded())
            Assert.Equal(2, GData.GTicket.FindByExternalRef("WINTER-DAY").Count)
            ' The season's weekends (And of the season range and a Saturday-Sunday series): 19 periods.
            Assert.Equal(19L, Model("SELECT COUNT(*) FROM Period p JOIN Calendar c ON c.Code=p.Calendar_Code WHERE c.ExternalRef='WINTER-SEASONWE'"))
            ' Each stored period finds its period type on its calendar.
            Assert.Equal(19L, Model("SELECT COUNT(*) FROM Period p JOIN PeriodType pt ON pt.Calendar_Code=p.Calendar_Code AND pt.Code=p.PeriodType_Code JOIN Calendar c ON c.Code=p.Calendar_Code WHERE c.ExternalRef='WINTER-SEASONWE'"))
            Assert.Equal(50.0, Model("SELECT Price FROM Price p JOIN Ticket t ON t.Code=p.Ticket_Code WHERE t.ExternalRef='WINTER-DAY' AND t.Label LIKE '%Adulte'"))
            Dim cats As Catalog() = GDTAConfigurator.GetCatalogs()
            Assert.Contains(cats, Function(c) c.Id = "WINTER")
            ' Enable for sale only the checked ones.
            Assert.True(GDTAConfigurator.SetCatalogsEnabledForSale({"WINTER"}))
            Assert.All(GDTAConfigurator.GetCatalogs(), Sub(c) Assert.Equal(c.Id = "WINTER", c.SaleEnabled))
            ' Device configuration kept in GAutomat.ini.
            Assert.True(GDTAConfigurator.ChangeDeviceConfig(Device, True))
            Assert.Contains("Type=Evolis", IO.File.ReadAllText(IO.Path.Combine(GDTAConfigurator.GPath, "INI", "GAutomat.ini")))
            ' Reset: the model made anew, the catalogue to import again.
            Assert.True(GDTAConfigurator.CreateModel())
            Assert.Equal(GDTAConfigurator.CheckImportNeededEnum.Yes_Import_Needed, GDTAConfigurator.CheckImportNeeded())
        Finally
            RemoveHandler GDTAConfigurator.ImportEvent, AddressOf log.Add
        End Try
    End Sub
End Class
