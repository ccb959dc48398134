Imports Mono.Data.Sqlite

''' <summary>
''' The jobs of the SkiBadge front end, driven through Cycle.DoCycle and its windows, on a copy of
''' the data folder with catalog.sql in its main data base; then the rules they rest on.
''' </summary>
Public Class SkiBadgeTests
    ''' <summary>
    ''' Built once per test process. It also initialises GGlobal and opens the cash desk, so every
    ''' test starts with a ready automaton.
    ''' </summary>
    Private Shared ReadOnly Root As String = MakeData()

    Private Shared Function MakeData() As String
        Dim src As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Climbs to the first ancestor whose data folder holds skibadge.ini.
        While Not File.Exists(Path.Combine(src.FullName, "data", "skibadge.ini"))
            src = src.Parent
        End While
        Dim d As String = Path.Combine(Path.GetTempPath(), "skibadge-" & Guid.NewGuid.ToString("N"))
        For Each f As String In Directory.GetFiles(Path.Combine(src.FullName, "data"), "*", SearchOption.AllDirectories)
            ' Adding 6 drops the ancestor path plus the separator, "data" and the next separator,
            ' so <src>\data\INI\GAutomat.ini gives "INI\GAutomat.ini".
            Dim rel As String = f.Substring(src.FullName.Length + 6)
            ' Only INI, SkiBadge, Devices, Db, Message and skibadge.ini are copied.
            If Not (rel.StartsWith("INI") OrElse rel.StartsWith("SkiBadge") OrElse rel.StartsWith("Devices") OrElse rel.StartsWith("Db") OrElse rel.StartsWith("Message") OrElse rel = "skibadge.ini") Then Continue For
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(d, rel)))
            File.Copy(f, Path.Combine(d, rel))
        Next
        ' GData.ini is written with an empty DSN, and the main data base is built just below as
        ' DB\GData.mdb.
        File.WriteAllText(Path.Combine(d, "INI", "GData.ini"), "[Database]" & vbLf & "DSN=" & vbLf)
        Directory.CreateDirectory(Path.Combine(d, "DB"))
        Using c As New SqliteConnection("Data Source=" & Path.Combine(d, "DB", "GData.mdb")), cmd As SqliteCommand = c.CreateCommand()
            c.Open()
            ' Schema first, then the catalogue, run as one command.
            cmd.CommandText = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GData.sql")) & File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "catalog.sql"))
            cmd.ExecuteNonQuery()
        End Using
        ' Set before Init so the automaton reads the copy and not the repository's data.
        Environment.SetEnvironmentVariable("GPATH", d)
        ' No switches, so both printing and accounting stay on.
        Assert.True(GGlobal.Init({}))
        Config.MagneticCardSamplePath = Path.Combine(d, "SkiBadge", "MagCard")
        Config.PhotoSamplePath = Path.Combine(d, "SkiBadge", "Photo")
        ' The desk is opened once for all tests.
        Aut.OpenCashDesk()
        Return d
    End Function

    Private Function Dev(ByVal Name As String) As String
        Return Path.Combine(Root, "Devices", Name)
    End Function

    ''' <summary>
    ''' Printer.log only grows, so tests compare the count of " DAY1 " lines before and after. The
    ''' count is 0 while the file doesn't exist.
    ''' </summary>
    Private Function PrintedDay1() As Integer
        If Not File.Exists(Dev("Printer.log")) Then Return 0
        Return File.ReadAllLines(Dev("Printer.log")).Count(Function(l) l.Contains(" DAY1 "))
    End Function

    <Fact>
    Public Sub PlainSaleWithLinkTicketEndsWithReceiptAndVAT()
        ' The count before the sale, so tickets printed by other tests don't matter.
        Dim printed As Integer = PrintedDay1()
        Run(AddressOf Cycle.DoCycle,
            Click("frmMainMenu", "cmdCB"),
            Pick("frmProductList", "lstDisplay", "Ski pass"), Pick("frmProductList", "lstDisplay", "Adult"), Pick("frmProductList", "lstDisplay", "(D1)"),
            Answer(DialogResult.Yes), Confirm(2), Answer(DialogResult.No), Answer(DialogResult.OK), ReadReceipt(),
            Click("frmMainMenu", "cmdQuit"))
        ' The link ticket INS1 was offered in a message during the sale.
        Assert.Contains(Messages, Function(m) m.Contains("(INS1) Insurance"))
        Assert.Contains("2 x DAY1", Receipt)
        ' Two DAY1 tickets give four INS1, two per ticket.
        Assert.Contains("4 x INS1", Receipt)
        Assert.Contains("Montant au comptant : 100", Receipt)
        Assert.Contains("Dont TVA        : 15", Receipt)
        Assert.Contains("TOTAL 100.00", File.ReadAllText(Dev("Fiscal.log")))
        ' One printed line per DAY1 ticket sold.
        Assert.Equal(printed + 2, PrintedDay1())
    End Sub

    ''' <summary>The sale's access control (DALTALIN) asks the DTA stand-in, in the barcode mode.</summary>
    Private Shared Sub PointDtaAt(ByVal server As SoapHost.SoapServer)
        ' Changes the access control's saved config: its service URL goes to the test server's
        ' port and its encoding to barcode. Update must succeed for the sale to use it.
        Dim cfg As DALTALIN.GCConfig = DALTALIN.GDataProxy.GetConfig()
        cfg.BaseServiceURL = "http://127.0.0.1:" & server.Port
        cfg.EncodingMode = GSDControl.GAccessControl.EncodingModeEnum.BarCodeCard
        Assert.True(cfg.Update())
    End Sub

    <Fact>
    Public Sub CatalogueImportedBy001IsSoldAtItsPriceAndVATWithTheDTABarcode()
        ' A SOAP host on a free port (0), serving DtaServices.dll.
        Dim server As SoapHost.SoapServer = SoapHost.SoapServer.Start(0, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DtaServices.dll"))
        ' Kept so the Finally block can put back the company code for the tests that follow.
        Dim company As String = Aut.Cfg.CompanyCode
        Try
            Dim channel As New GAutomat.SaleChannelConfig("DEMO", "cashier", "secret", "http://127.0.0.1:" & server.Port, False, "POS1", "G7", False)
            Dim device As New GAutomat.DeviceConfig(GAutomat.GDeclaration.EAutPrinterType.Evolis, 3, True, GAutomat.MediaType.L, GAutomat.MediaType.XL, GAutomat.EvoKDModel.KeyDetector, 4)
            ' The assertion's message is the configurator's last error, shown when the import
            ' fails.
            Assert.True(GAutomat.GDTAConfigurator.Import(False, device, channel, False), GAutomat.GDTAConfigurator.GetLastError())
            PointDtaAt(server)
            ' The company the import made in a model that held none.
            Aut.Cfg.CompanyCode = "C1"
            Run(AddressOf Cycle.DoCycle,
                Click("frmMainMenu", "cmdCB"), Pick("frmPriceCategory", "lstDisplay", "Public"),
                Pick("frmProductList", "lstDisplay", "Forfait ski"), Pick("frmProductList", "lstDisplay", "Adulte"), Pick("frmProductList", "lstDisplay", "(11)"),
                Confirm(1), Answer(DialogResult.No), Answer(DialogResult.OK), ReadReceipt(),
                Click("frmMainMenu", "cmdQuit"))
            ' The imported price is what reaches the receipt and its VAT line.
            Assert.Contains("Montant au comptant : 50", Receipt)
            Assert.Contains("Dont TVA        : 3.57", Receipt)
            ' The printed ticket carries the barcode of the permission the DTA sold, its serial number that barcode's.
            Assert.Matches("ticket 12-(\w+) 1111 .*FieldBarCode:\1$", File.ReadAllLines(Dev("Printer.log")).Last())
        Finally
            ' Restored even when the sale fails.
            Aut.Cfg.CompanyCode = company
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub KeyCardIsValidatedThroughTheDTAOnceBlockedRefused()
        Dim server As SoapHost.SoapServer = SoapHost.SoapServer.Start(0, Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DtaServices.dll"))
        ' The display text after each validation, in order.
        Dim company As String = Aut.Cfg.CompanyCode, shown As New List(Of String)
        Dim validate As Action(Of Form) = Sub(f)
                                              CType(Ctl(f, "cmdValidateDataCarrier"), Button).PerformClick()
                                              shown.Add(Ctl(f, "txtDisplay").Text)
                                          End Sub
        Try
            PointDtaAt(server)
            ' Both settings are changed for this test only and put back in Finally.
            Aut.Cfg.CompanyCode = "C1" : Aut.Cfg.DynamicPricingMode = True
            Run(AddressOf Cycle.DoCycle,
                Click("frmMainMenu", "cmdReload"), Click("frmReload", "cmdReadKC"), [Step]("frmReload", validate),
                [Step]("frmReload", Sub(f)
                                        ' As 003's example blocks a carrier.
                                        GSDControl.GAccessControl.CurrentAccessControl.BlockDataCarrier("C1", New GSDControl.DataCarrierIdView("1-2345"), Date.Now, Date.Now.AddDays(1), "")
                                        validate(f)
                                    End Sub), Click("frmReload", "cmdCancel"),
                Click("frmMainMenu", "cmdQuit"))
            ' The first validation, before the block, ends with an OK line.
            Assert.EndsWith("DTAValidateDataCarrier: OK" & vbCrLf, shown(0))
            ' The second validation comes after the carrier is blocked, and reports the block.
            Assert.Contains("DTAValidateDataCarrier failed: DataCarrierBlocked - Data carrier 1-2345 is blocked", shown(1))
        Finally
            Aut.Cfg.CompanyCode = company : Aut.Cfg.DynamicPricingMode = False
            server.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub DeviceChosenIn001IsTheOneTheSaleDrives()
        ' ChangeDeviceConfig rewrites GAutomat.ini, so its text is saved and written back in
        ' Finally.
        Dim ini As String = Path.Combine(Root, "INI", "GAutomat.ini")
        Dim saved As String = File.ReadAllText(ini)
        Try
            ' EvoMAX first, then the plain detector, so a setting left over from the first pass
            ' would fail the second.
            For Each model As GAutomat.EvoKDModel In {GAutomat.EvoKDModel.KeyDetectorEvoMAX, GAutomat.EvoKDModel.KeyDetector}
                Assert.True(GAutomat.GDTAConfigurator.ChangeDeviceConfig(New GAutomat.DeviceConfig(GAutomat.GDeclaration.EAutPrinterType.Zebra_P430_P330, 3, False, GAutomat.MediaType.L, GAutomat.MediaType.XL, model, 4), False))
                ' A fresh automaton per model reads the rewritten ini, and the shared Aut is left
                ' alone.
                Dim a As New GAutomat.GGAutomat
                Assert.True(a.Init(False, False), a.GetLastError())
                ' The reload antenna at the gate port is the EvoMAX's only.
                Assert.Equal(model = GAutomat.EvoKDModel.KeyDetectorEvoMAX, a.CheckKC().IsExternalAntenna)
            Next
        Finally
            File.WriteAllText(ini, saved)
        End Try
    End Sub

    <Fact>
    Public Sub MagneticCardSaleAboveTheBalanceIsRefusedBeforeTheIssue()
        Dim card As String = Path.Combine(Config.MagneticCardSamplePath, "low.txt")
        ' A card with a credit of 10.00, as the expected error shows.
        File.WriteAllText(card, "4970100000000003;10.00;2030-12-31")
        Try
            Run(AddressOf Cycle.DoCycle,
                Click("frmMainMenu", "cmdMagCard"), Pick("frmMagCard", "lstMagCard", "low.txt"),
                Pick("frmProductList", "lstDisplay", "Ski pass"), Pick("frmProductList", "lstDisplay", "Adult"), Pick("frmProductList", "lstDisplay", "(D2)"),
                Confirm(1), Click("frmMainMenu", "cmdQuit"))
            ' No message box comes up. The refusal is found only in GetLastError: a credit of
            ' 10.00 against 80.00 for D2.
            Assert.Empty(Messages)
            Assert.Equal("Credit 10.00 is short of 80.00", Aut.GetLastError())
            ' The card is not rewritten, since no copy with suffix _1 appears.
            Assert.False(File.Exists(Path.Combine(Config.MagneticCardSamplePath, "low_1.txt")))
        Finally
            ' Removes the test card so that later card lists stay as copied.
            File.Delete(card)
        End Try
    End Sub

    <Fact>
    Public Sub MagneticCardPaysAndIsRewrittenExpiredCardRefused()
        Run(AddressOf Cycle.DoCycle,
            Click("frmMainMenu", "cmdMagCard"), Pick("frmMagCard", "lstMagCard", "card.txt"),
            Pick("frmProductList", "lstDisplay", "Ski pass"), Pick("frmProductList", "lstDisplay", "Adult"), Pick("frmProductList", "lstDisplay", "(D2)"),
            Confirm(1), Answer(DialogResult.OK), ReadReceipt(),
            Click("frmMainMenu", "cmdMagCard"), Pick("frmMagCard", "lstMagCard", "expired.txt"), Answer(DialogResult.OK),
            Click("frmMainMenu", "cmdQuit"))
        ' The magnetic card pays the 80 of D2 as a term amount.
        Assert.Contains("Montant à terme     : 80", Receipt)
        ' The rewritten card is stored beside the original, card.txt becoming card_1.txt.
        Assert.Equal("4970100000000001;20.00;2030-12-31", File.ReadAllText(Path.Combine(Config.MagneticCardSamplePath, "card_1.txt")).Trim)
        ' The expired card is refused with a message that carries CMG_EXPIRED.
        Assert.Contains(Messages, Function(m) m.Contains("CMG_EXPIRED"))
    End Sub

    <Fact>
    Public Sub MagneticCardIsRewrittenBesideItsFileWhateverItsDotsAndUnderscores()
        ' The folder name has a dot and an underscore. The file ski_card_3.txt must become
        ' ski_card_4.txt, the trailing number raised by one, while card.txt above gets _1.
        Dim folder As String = Config.MagneticCardSamplePath
        Config.MagneticCardSamplePath = Path.Combine(Root, "Mag.Cards_2")
        Directory.CreateDirectory(Config.MagneticCardSamplePath)
        File.Copy(Path.Combine(folder, "card.txt"), Path.Combine(Config.MagneticCardSamplePath, "ski_card_3.txt"))
        Try
            Run(AddressOf Cycle.DoCycle,
                Click("frmMainMenu", "cmdMagCard"), Pick("frmMagCard", "lstMagCard", "ski_card_3.txt"),
                Pick("frmProductList", "lstDisplay", "Ski pass"), Pick("frmProductList", "lstDisplay", "Adult"), Pick("frmProductList", "lstDisplay", "(D2)"),
                Confirm(1), Answer(DialogResult.OK), ReadReceipt(),
                Click("frmMainMenu", "cmdQuit"))
            Assert.Equal("4970100000000001;20.00;2030-12-31", File.ReadAllText(Path.Combine(Config.MagneticCardSamplePath, "ski_card_4.txt")).Trim)
        Finally
            ' The shared path is put back so the other magnetic card tests find card.txt.
            Config.MagneticCardSamplePath = folder
        End Try
    End Sub

    <Fact>
    Public Sub KeyCardPayLaterIsWrittenOnTheCard()
        Run(AddressOf Cycle.DoCycle,
            Click("frmMainMenu", "cmdReload"), Click("frmReload", "cmdReadKC"), Click("frmReload", "cmdPayLater"),
            Confirm(1), Answer(DialogResult.OK), ReadReceipt(),
            Click("frmMainMenu", "cmdQuit"))
        ' Pay later sells one PLT1.
        Assert.Contains("1 x PLT1", Receipt)
        ' After the sale, the key card file holds PayLater=0.
        Assert.Contains("PayLater=0", File.ReadAllText(Dev("KeyCard.txt")))
    End Sub

    <Fact>
    Public Sub KeyCardReloadAndExtensionOfAPrintablePassAreWrittenOnTheCard()
        ' The card file is saved so that both writes below are undone in Finally.
        Dim card As String = File.ReadAllText(Dev("KeyCard.txt"))
        Try
            ' A reload of D1 on the card, then an extension of that pass with D2, each confirmed
            ' with quantity 1.
            Run(AddressOf Cycle.DoCycle,
                Click("frmMainMenu", "cmdReload"), Click("frmReload", "cmdReadKC"), Click("frmReload", "cmdReload"),
                Pick("frmProductList", "lstDisplay", "Ski pass"), Pick("frmProductList", "lstDisplay", "Adult"), Pick("frmProductList", "lstDisplay", "(D1)"),
                Answer(DialogResult.No), Confirm(1), Answer(DialogResult.OK), ReadReceipt(),
                Click("frmMainMenu", "cmdReload"), Click("frmReload", "cmdReadKC"), Click("frmReload", "cmdExtension"),
                Pick("frmProductList", "lstDisplay", "(D2)"), Confirm(1), Answer(DialogResult.OK), ReadReceipt(),
                Click("frmMainMenu", "cmdQuit"))
            Dim written As String = File.ReadAllText(Dev("KeyCard.txt"))
            ' The reload's permission starts on the day the test runs.
            Assert.Contains("Permission=DAY;1;Adult day;" & Date.Today.ToString("yyyy-MM-dd") & ";", written)
            Assert.Contains("Permission=DAY;1;Adult day;2030-01-12;", written)
        Finally
            File.WriteAllText(Dev("KeyCard.txt"), card)
        End Try
    End Sub

    <Fact>
    Public Sub ReservationIsPickedUpOnce()
        ' R1 is picked by double-click, which goes through OK. Its receipt shows two DAY2 and the
        ' holder's name.
        Run(AddressOf Cycle.DoCycle,
            Click("frmMainMenu", "cmdReservation"), Pick("frmReservation", "lstReservation", "R1"), Answer(DialogResult.OK), ReadReceipt(),
            Click("frmMainMenu", "cmdQuit"))
        Assert.Contains("2 x DAY2", Receipt)
        Assert.Contains("Martin Anne", Receipt)
        ' Once picked up, R1 is no longer listed, so it can't be picked up twice.
        Assert.DoesNotContain("R1", Aut.GetReservations())
    End Sub

    <Fact>
    Public Sub CashDeskOpensAndShiftCloses()
        ' Opens the open desk, closes the shift twice, then opens the desk again.
        Run(AddressOf Cycle.DoCycle,
            Click("frmMainMenu", "cmdOpenCashDesk"), Answer(DialogResult.OK),
            Click("frmMainMenu", "cmdCloseShift"), Click("frmMainMenu", "cmdCloseShift"), Answer(DialogResult.OK),
            Click("frmMainMenu", "cmdOpenCashDesk"), Click("frmMainMenu", "cmdQuit"))
        ' Only these two messages appear, so the last open comes up with no message.
        Assert.Equal({"The cash desk is already open", "The cash desk is not open"}, Messages.ToArray())
    End Sub

    <Fact>
    Public Sub MiscShowsPositionAndCurrentNotifications()
        ' Filled inside the step, before the window closes.
        Dim text As String = ""
        Run(AddressOf Cycle.DoCycle,
            Click("frmMainMenu", "cmdMisc"),
            [Step]("frmMisc", Sub(f)
                                  CType(Ctl(f, "cmdInfoPosition"), Button).PerformClick()
                                  CType(Ctl(f, "cmdGetNotifications"), Button).PerformClick()
                                  text = Ctl(f, "txtDisplay").Text
                                  f.Close()
                              End Sub),
            Click("frmMainMenu", "cmdQuit"))
        Assert.Contains("Number of printed tickets:", text)
        Assert.Contains("GetNotifications:Ok", text)
        ' Only notifications valid now are listed, so Snow shows and Old does not.
        Assert.Contains("Name:<Snow>", text)
        Assert.DoesNotContain("Name:<Old>", text)
    End Sub

    <Fact>
    Public Sub MiscNotificationsAreThoseOfThePickedLocalTime()
        Dim tz As String = Environment.GetEnvironmentVariable("TZ"), text As String = ""
        ' ClearCachedData makes TimeZoneInfo.Local read TZ again; the same is done when restoring.
        Environment.SetEnvironmentVariable("TZ", "Europe/Zurich") : TimeZoneInfo.ClearCachedData()
        Try
            ' Shows the window directly, without the main menu.
            Run(Sub() frmMisc.ShowMisc(), [Step]("frmMisc", Sub(f)
                                                              ' 11:30 PM local time, half an hour before Old's
                                                              ' end.
                                                              CType(Ctl(f, "dtTime"), DateTimePicker).Value = #1/1/2000 11:30:00 PM#
                                                              CType(Ctl(f, "cmdGetNotifications"), Button).PerformClick()
                                                              text = Ctl(f, "txtDisplay").Text
                                                              f.Close()
                                                          End Sub))
            ' "Old" is valid up to 2 January 2000, 00:00.
            Assert.Contains("Name:<Old>", text)
        Finally
            ' Put back even on failure, so later tests use the machine's own zone.
            Environment.SetEnvironmentVariable("TZ", tz) : TimeZoneInfo.ClearCachedData()
        End Try
    End Sub

    <Fact>
    Public Sub TicketNotSellableOnTheValidityDateIsLeftOut()
        ' Loads the PUB tickets for a validity date after those in the catalogue.
        CurrentPriceCategory = Aut.GetPriceCategoriesFromContext(GAutomat.GDeclaration.EContext.Sale).First(Function(c) c.Code = "PUB")
        CurrentValidityDate = #1/1/2031#
        GSTicket.LoadAll(GAutomat.GDeclaration.EContext.Sale)
        Dim codes As String() = STicketsCurrent.Select(Function(t) t.Code).ToArray()
        ' The date is put back before the asserts, so a failing assert doesn't leave it changed.
        CurrentValidityDate = Date.Today
        Assert.Contains("DAY1", codes)
        ' CHD1 and OLD1 can't be sold on that date and are left out; DAY1 stays.
        Assert.DoesNotContain("CHD1", codes)
        Assert.DoesNotContain("OLD1", codes)
    End Sub

    <Fact>
    Public Sub CardMissingFromTheReaderFailsCheckKC()
        ' Without the card file the reader has no card. The file is written back in Finally.
        Dim card As String = File.ReadAllText(Dev("KeyCard.txt"))
        File.Delete(Dev("KeyCard.txt"))
        Try
            Assert.Equal(GAutomat.CheckKCStatus.NoCard, Aut.CheckKC().Status)
            Assert.False(Aut.ReadKC(CurrentLanguage).CanReload)
        Finally
            File.WriteAllText(Dev("KeyCard.txt"), card)
        End Try
    End Sub

    <Fact>
    Public Sub PrintErrorPolledFromThePrinterStopsTheIssue()
        Dim ini As String = Path.Combine(Root, "INI", "GAutomat.ini")
        Dim saved As String = File.ReadAllText(ini)
        Dim main As GAutomat.GGAutomat = Aut
        ' PAPER=1 in PrinterParam makes the printer report a paper error.
        File.WriteAllText(ini, saved.Replace("PrinterParam=", "PrinterParam=PAPER=1"))
        Try
            ' A new automaton reads the changed ini. The main one is kept and put back in Finally.
            Aut = New GAutomat.GGAutomat
            Assert.True(Aut.Init(False, False))
            ' Builds a two-ticket DAY1 sale straight through Cycle, without the menus.
            Cycle.ResetCycle()
            CurrentContext = GAutomat.GDeclaration.EContext.Sale
            CurrentPriceCategory = Aut.GetPriceCategoriesFromContext(CurrentContext).First()
            GSTicket.LoadAll(CurrentContext)
            Assert.True(Cycle.InitSaleTicket(STicketsCurrent.First(Function(t) t.Code = "DAY1")))
            CurrentETicket.QtyAsked = 2
            Assert.True(Cycle.ValidateSaleTicket())
            Dim ok As Boolean = True
            Run(Sub() ok = Cycle.EndCycle(), Answer(DialogResult.OK), Answer(DialogResult.OK), ReadReceipt())
            ' EndCycle returns False once the print error is polled.
            Assert.False(ok)
            Assert.Contains(Messages, Function(m) m.StartsWith("Print Error : Code=3SerialNumber=") AndAlso m.Contains("out of paper"))
            ' The receipt shows one DAY1 of the two asked for, so the issue stopped after the
            ' first ticket.
            Assert.Contains("1 x DAY1", Receipt)
        Finally
            File.WriteAllText(ini, saved)
            Aut = main
        End Try
    End Sub
End Class
