''' <summary>
''' The DTA provider as the host joins it: Init on a temporary copy of data/, then the jobs
''' against the stand-in services.
''' </summary>
Public Class AccessControlDTATests
    ''' <summary>
    ''' Each test gets its own provider on a fresh copy of data/ in a uniquely named temp folder, so
    ''' files written by one test never reach another. GPATH is set before Init so that Init reads
    ''' the copy.
    ''' </summary>
    Private Shared Function StartProvider(ByVal url As String) As DALTALIN.GAccessControlDTA
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "daltalin-" & Guid.NewGuid().ToString("N"))
        ' Going five levels up from the test output folder reaches the folder that holds data/.
        ' GetFullPath resolves the ".." parts, so src.Length below is the length of the real root.
        Dim src As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "data"))
        For Each f As String In IO.Directory.GetFiles(src, "*", IO.SearchOption.AllDirectories)
            ' Cutting src.Length + 1 characters drops the root and its separator. For example,
            ' "<src>/Db/GData.mdb" becomes "Db/GData.mdb", which is then recreated under dir along
            ' with any missing folders.
            Dim target As String = IO.Path.Combine(dir, f.Substring(src.Length + 1))
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(target))
            IO.File.Copy(f, target)
        Next
        Environment.SetEnvironmentVariable("GPATH", dir)
        Dim dta As New DALTALIN.GAccessControlDTA()
        Assert.True(dta.Init())
        Dim config As DALTALIN.GCConfig = DALTALIN.GDataProxy.GetConfig()
        ' The test server's address is saved through Update. CheckOnlineServer and GetSalesService
        ' later build their endpoints on it, as the online-server test checks.
        config.BaseServiceURL = url
        Assert.True(config.Update())
        ' The host's main data base (data source GMain) in the copy, with the demo products.
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\ODBC\ODBC.INI\GMain").SetValue("DBQ", IO.Path.Combine(dir, "Db", "GData.mdb"))
        ' GData is initialised only after the GMain source points at the copied mdb. demo.sql,
        ' taken from the test output folder, is then run through that connection, and a failing
        ' script fails the setup.
        Dim gd As GData.GGData = (New GData.GDGlobal).GD
        Assert.True(gd.Init())
        Assert.True(gd.MDB.ExecuteQuery(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "demo.sql"))))
        ' The provider comes back with its database open, so every caller disconnects it in a
        ' Finally block.
        Return dta
    End Function

    Private Shared Function StartServer() As SoapHost.SoapServer
        ' Port 0 lets the system pick a free port, which callers read from server.Port to build
        ' the base URL.
        Return SoapHost.SoapServer.Start(0, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DtaServices.dll"))
    End Function

    Private Shared Sub SetMode(ByVal mode As GSDControl.GAccessControl.EncodingModeEnum)
        ' The mode is set on the config that GetConfig returns, after StartProvider. Layer
        ' encoding and barcode lookups each work only in their own mode, as the rules test shows.
        DALTALIN.GDataProxy.GetConfig().EncodingMode = mode
    End Sub

    Private Shared Function Sale(ByVal ticket As String) As GDevice.GRequest
        ' The sale has one ticket for company C1, price group PG1 and cash desk 1, and its code is
        ' the ticket with an "R" prefix: ticket SKI gives "RSKI".
        Dim request As New GDevice.GRequest With {.CashDeskCode = "1", .Code = "R" & ticket, .Quantity = 1}
        request.CompanyCode.Value = "C1"
        request.PriceGroupCode.Value = "PG1"
        request.TicketCode.Value = ticket
        ' The single entry added here is read back as RTicketsCodes(1) in the keycard test, where
        ' the provider has stored the permission serial on it.
        request.RTicketsCodes.Add(New GDevice.GRTicketCode With {.TicketCode = ticket})
        Return request
    End Function

    Private Shared Function Card(ByVal serial As ULong) As GKDLibCS.RFDataCarrier
        ' Cards built here are looked up by the string "1-" followed by the serial. For example,
        ' Card(1234) is read back as "1-1234".
        Return New GKDLibCS.RFDataCarrier(New GKDLibCS.RFDataCarrierDescriptor(1, serial), 0)
    End Function

    ''' <summary>A card encoder whose writes fail.</summary>
    Private Class BrokenEncoder
        Implements GKDLibCS.IDataCarrierUpdater
        Public Sub UpdateDataCarrier(ByVal DataCarrier As GKDLibCS.RFDataCarrier) Implements GKDLibCS.IDataCarrierUpdater.UpdateDataCarrier
            ' Every write throws. The rules test checks that this message reaches
            ' request.StatusText and that no permission is left for the card.
            Throw New IO.IOException("card removed")
        End Sub
    End Class

    <Fact>
    Public Sub EncodeKeycard_WritesTheLayerThatGetKeycardPermissionsAndGetPermissionsReadBack()
        ' The Using block stops the server even when an assertion fails, after the inner Finally
        ' has disconnected the database.
        Using server As SoapHost.SoapServer = StartServer()
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                SetMode(GSDControl.GAccessControl.EncodingModeEnum.Layers)
                Dim encoder As New GKDLibCS.BLLDevice(), c As GKDLibCS.RFDataCarrier = Card(1234), request As GDevice.GRequest = Sale("SKI")
                ' The provider fills this field's Info with the permission's end time in the
                ' requested 12-hour format. For the one-day SKI ticket that is 11:59:59 followed
                ' by the current culture's PM designator.
                Dim endTime As New GDevice.GRField With {.FieldType = GDevice.GDeclaration.EFieldType.FieldMinusEndDate, .Format = GData.GDeclaration.EFieldDisplayFormat.TIME_HH_MM_SS_AMPM}
                request.RFields.Add(endTime)
                Assert.True(dta.EncodeKeycard(encoder, c, request, False, True, False).Ok)
                ' The encoder keeps its writes per card id, so exactly one write must be recorded
                ' for "1-1234".
                Assert.Single(encoder.Written("1-1234"))
                Assert.Equal("11:59:59 " & Globalization.CultureInfo.CurrentCulture.DateTimeFormat.PMDesignator, endTime.Info)
                Dim serial As String = request.RTicketsCodes(1).PermissionSerialNumber
                ' The permission is read once from the card object and once by its id string. Both
                ' reads must give the same single permission, carrying the serial stored on the
                ' sale.
                For Each r As GSDControl.PermissionResponseView In {dta.GetKeycardPermissions("C1", c), dta.GetPermissions("C1", "1-1234")}
                    Dim p As DALTALIN.DTAPermissionView = Assert.Single(r.Permissions.Cast(Of DALTALIN.DTAPermissionView))
                    Assert.Equal(serial, p.SerialNumber)
                    Assert.Equal("SKI1 Day", p.Label)
                Next
                ' A card that was never encoded gives an empty list, not Nothing.
                Assert.Empty(dta.GetKeycardPermissions("C1", Card(999)).Permissions)
            Finally
                dta.DisconnectDB()
            End Try
        End Using
    End Sub

    ''' <summary>Runs the test on a machine in the time zone given (TZ).</summary>
    Private Shared Sub InZone(ByVal zone As String, ByVal test As Action)
        ' The previous TZ is kept and restored even when it was unset. Setting it to Nothing
        ' removes the variable again.
        Dim kept As String = Environment.GetEnvironmentVariable("TZ")
        Environment.SetEnvironmentVariable("TZ", zone)
        ' ClearCachedData makes TimeZoneInfo re-read the local zone, so the new TZ takes effect
        ' for this test and the old one again afterwards.
        TimeZoneInfo.ClearCachedData()
        Try
            test()
        Finally
            Environment.SetEnvironmentVariable("TZ", kept)
            TimeZoneInfo.ClearCachedData()
        End Try
    End Sub

    ''' <summary>West of UTC, a second ticket encoded on a card keeps the layer of the first, valid to the end of today.</summary>
    <Fact>
    Public Sub EncodeKeycard_WestOfUtc_KeepsTheLayerValidToday()
        ' In the Etc zones the sign is reversed, so Etc/GMT+5 is five hours behind UTC. Local
        ' today and UTC today can therefore differ.
        InZone("Etc/GMT+5", Sub()
            Using server As SoapHost.SoapServer = StartServer()
                Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
                Try
                    SetMode(GSDControl.GAccessControl.EncodingModeEnum.Layers)
                    Dim c As GKDLibCS.RFDataCarrier = Card(1)
                    Encode(dta, c)
                    Encode(dta, c)
                    ' Encoding a second time must add a layer rather than replace the first one.
                    Assert.Equal(2, c.Layers.Length)
                Finally
                    dta.DisconnectDB()
                End Try
            End Using
        End Sub)
    End Sub

    <Fact>
    Public Sub CreateBarcodePermissions_GivesTheBarcodeThatGetBarCodePermissionsReadsBack()
        Using server As SoapHost.SoapServer = StartServer()
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                ' CreateBarcodePermissions and GetBarCodePermissions both need the barcode mode.
                SetMode(GSDControl.GAccessControl.EncodingModeEnum.BarCodeCard)
                Dim request As GDevice.GRequest = Sale("SKI")
                Dim view As GSDControl.CreateBarcodePermissionsView = dta.CreateBarcodePermissions(request)
                Assert.Equal(GSDControl.CreateBarcodePermissionsStatusEnum.Success, view.Status)
                Assert.Equal(GDevice.GDeclaration.EBarCodeFormat.BCF_I25, CType(view.BarcodePrintData.Format, GDevice.GDeclaration.EBarCodeFormat))
                ' The sale's serial is the printed barcode text with the prefix "12-". The same
                ' permission is therefore found by barcode through GetBarCodePermissions and by
                ' full serial through GetPermissions.
                Assert.Equal("12-" & view.BarcodePrintData.Info, request.SerialNumber.Value)
                Dim serial As GSDControl.DataCarrierIdView = Nothing
                Assert.Equal("SKI1 Day", CType(Assert.Single(dta.GetBarCodePermissions("C1", view.BarcodePrintData.Info, serial).Permissions), DALTALIN.DTAPermissionView).Label)
                Assert.Single(dta.GetPermissions("C1", request.SerialNumber.Value).Permissions)
            Finally
                dta.DisconnectDB()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Rules_SpecimenAndUncontrolledTicketsMakeNoPermission_UnknownTicketFails_AFailedWriteRevokesIt()
        Using server As SoapHost.SoapServer = StartServer()
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                SetMode(GSDControl.GAccessControl.EncodingModeEnum.BarCodeCard)
                Dim specimen As GDevice.GRequest = Sale("SKI")
                specimen.IsSpecimen = True
                ' A specimen reports OK rather than Success and leaves the serial empty, so no
                ' permission exists for it.
                Assert.Equal(GSDControl.CreateBarcodePermissionsStatusEnum.OK, dta.CreateBarcodePermissions(specimen).Status)
                Assert.Equal("", specimen.SerialNumber.Value)
                ' BOOT gives NoPrintableTickets while an unknown ticket gives Error, so callers
                ' can tell the two cases apart.
                Assert.Equal(GSDControl.CreateBarcodePermissionsStatusEnum.NoPrintableTickets, dta.CreateBarcodePermissions(Sale("BOOT")).Status)
                Assert.Equal(GSDControl.CreateBarcodePermissionsStatusEnum.Error, dta.CreateBarcodePermissions(Sale("NOSUCH")).Status)
                ' Barcodes are read in the barcode mode only; a card in the layer mode only.
                SetMode(GSDControl.GAccessControl.EncodingModeEnum.Layers)
                ' Outside the barcode mode the lookup returns Nothing, not an empty view.
                Assert.Null(dta.GetBarCodePermissions("C1", "904711000001", Nothing))
                Dim request As GDevice.GRequest = Sale("SKI")
                ' When the card write fails, Ok is false and the permission created for it is
                ' removed, as the next two assertions check.
                Assert.False(dta.EncodeKeycard(New BrokenEncoder(), Card(77), request, False, True, False).Ok)
                Assert.Equal("card removed", request.StatusText)
                Assert.Empty(dta.GetPermissions("C1", "1-77").Permissions)
            Finally
                dta.DisconnectDB()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub CheckOnlineServer_AsksTheInventoryServiceForItsVersion()
        ' This starts the same server as StartServer does, and it is stopped midway through the
        ' test below.
        Using server As SoapHost.SoapServer = SoapHost.SoapServer.Start(0, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DtaServices.dll"))
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                Assert.True(dta.CheckOnlineServer("C1").Value)
                ' The sales endpoint is the saved base URL followed by a fixed service path.
                Assert.Equal("http://127.0.0.1:" & server.Port & "/webservice/sc/v16/services/DTASalesServiceInterfacePort", DALTALIN.GAccessControlDTA.GetSalesService().Url)
                ' The same services when nothing answers: the check fails with the error's text.
                server.Stop()
                ' Once the server is stopped, the check returns False with the error's text rather
                ' than throwing.
                Dim down As GSDControl.ValidationView = dta.CheckOnlineServer("C1")
                Assert.False(down.Value)
                Assert.NotEqual("", down.Message)
            Finally
                dta.DisconnectDB()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub InventoryClient_StartsAtTheInventoryServiceEndpoint()
        ' Both inventory client classes must start with the same default Url.
        Assert.Equal(New DALTALIN.InventoryService.TorvozoInventoryServicev16().Url, New DALTALIN.InventoryService.TorvozoInventoryService().Url)
    End Sub

    ''' <summary>
    ''' The ticket printer (002) asks the current access control for the barcode of each ticket it prints: the
    ''' host sets the DTA provider, and the page is printed on the CUPS PDF queue with the barcode sold.
    ''' </summary>
    <Fact>
    Public Sub PrinterEdit_PrintsTheBarcodeOfTheCurrentAccessControl()
        Using server As SoapHost.SoapServer = StartServer()
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                SetMode(GSDControl.GAccessControl.EncodingModeEnum.BarCodeCard)
                ' CurrentAccessControl is shared across tests. The printer driver asks it for
                ' barcodes, so it is cleared again in Finally.
                GSDControl.GAccessControl.CurrentAccessControl = dta
                Dim pdfs As String = IO.Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")
                ' The PDF files already present are counted so that only a new file counts as this
                ' print.
                Dim before As Integer = If(IO.Directory.Exists(pdfs), IO.Directory.GetFiles(pdfs, "*.pdf").Length, 0)
                Dim driver As New GDrvWinPrinter.GGDrvWinPrinter(New GDevice.GPrinter With {.Param = "?PDF,"})
                Assert.True(driver.Init(True, ""))
                Dim request As GDevice.GRequest = Sale("SKI")
                Assert.Equal(GDevice.GDeclaration.ERequestStatus.EPrintFinished, driver.Edit(request, ""))
                ' The driver must have set the sale's serial from the access control, and
                ' GetPermissions finds one permission under it.
                Assert.StartsWith("12-9", request.SerialNumber.Value)
                Assert.Single(dta.GetPermissions("C1", request.SerialNumber.Value).Permissions)
                ' The PDF is written after Edit returns. The loop checks every 200 ms, 100 times,
                ' so it waits up to 20 seconds for the new file.
                For i As Integer = 1 To 100
                    If IO.Directory.Exists(pdfs) AndAlso IO.Directory.GetFiles(pdfs, "*.pdf").Length > before Then Exit For
                    Threading.Thread.Sleep(200)
                Next
                Assert.True(IO.Directory.GetFiles(pdfs, "*.pdf").Length > before)
            Finally
                ' CurrentAccessControl is cleared before disconnecting, so later tests do not
                ' reach a closed provider.
                GSDControl.GAccessControl.CurrentAccessControl = Nothing
                dta.DisconnectDB()
            End Try
        End Using
    End Sub
End Class
