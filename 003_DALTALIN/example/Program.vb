''' <summary>
''' The host's part for the DTA access control: starts the DTA stand-in (stubs/DtaServices behind
''' stubs/SoapHost), points the Config table at it, makes the provider, Init, and runs the jobs
''' named on the command line, printing their results. The main data base gets the rows of demo.sql when it
''' has no ticket; the card encoder is the GKDLibCS stand-in, and the cards it wrote stay in memory for the run.
''' </summary>
Module Program
    Function Main(ByVal args As String()) As Integer
        Using server As SoapHost.SoapServer = SoapHost.SoapServer.Start(0, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DtaServices.dll"))
            Dim dta As New DALTALIN.GAccessControlDTA()
            GSDControl.GAccessControl.CurrentAccessControl = dta
            Console.WriteLine("Init: " & dta.Init())
            Dim config As DALTALIN.GCConfig = DALTALIN.GDataProxy.GetConfig()
            config.BaseServiceURL = "http://127.0.0.1:" & server.Port
            config.Update()
            Dim gd As GData.GGData = (New GData.GDGlobal).GD
            ' The main data base: the data source GMain (INI\GData.ini) is the file of the data folder.
            Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\ODBC\ODBC.INI\GMain").SetValue("DBQ", IO.Path.Combine((New GBasic.GBGlobal).GB.GPath, "Db", "GData.mdb"))
            gd.Init()
            If GData.GCompany.GetAllCompanies().Count = 0 Then LoadDemo()
            Dim company As String = gd.CompanyCode.Value
            Dim encoder As New GKDLibCS.BLLDevice()
            Dim cards As New Dictionary(Of String, GKDLibCS.RFDataCarrier)
            Dim jobs As New Queue(Of String)(If(args.Length = 0, {"CheckOnlineServer"}, args))
            While jobs.Count > 0
                Dim job As String = jobs.Dequeue()
                Select Case job
                    Case "CheckOnlineServer"
                        Dim v As GSDControl.ValidationView = dta.CheckOnlineServer("C1")
                        Console.WriteLine("CheckOnlineServer: " & v.Value & " " & v.Message)
                    Case "Services"
                        Console.WriteLine("GetInventoryService: " & DALTALIN.GAccessControlDTA.GetInventoryService(-1).Url)
                        Console.WriteLine("GetSalesService: " & DALTALIN.GAccessControlDTA.GetSalesService().Url)
                    Case "Mode"
                        config.EncodingMode = [Enum].Parse(GetType(GSDControl.GAccessControl.EncodingModeEnum), jobs.Dequeue())
                        config.Update()
                        Console.WriteLine("EncodingMode: " & dta.EncodingMode().ToString())
                    Case "Encode"
                        Dim card As GKDLibCS.RFDataCarrier = CardOf(cards, jobs.Dequeue())
                        Dim request As GDevice.GRequest = NewRequest(company, jobs.Dequeue())
                        Dim r As GSDControl.EncodeKeycardResponseView = dta.EncodeKeycard(encoder, card, request, False, True, False)
                        Console.WriteLine("EncodeKeycard: " & r.Ok & " " & request.StatusText & ", layers on the card " & card.Layers.Length & ", permission " & request.RTicketsCodes(1).PermissionSerialNumber & " valid to " & request.StopValidityDate.Value)
                    Case "Keycard"
                        PrintPermissions("GetKeycardPermissions", dta.GetKeycardPermissions(company, CardOf(cards, jobs.Dequeue())))
                    Case "Barcode"
                        Dim request As GDevice.GRequest = NewRequest(company, jobs.Dequeue())
                        Dim r As GSDControl.CreateBarcodePermissionsView = dta.CreateBarcodePermissions(request)
                        Console.WriteLine("CreateBarcodePermissions: " & r.Status.ToString() & If(r.BarcodePrintData Is Nothing, "", " barcode " & r.BarcodePrintData.Info & " format " & r.BarcodePrintData.Format & ", serial number " & request.SerialNumber.Value & ", valid to " & request.StopValidityDate.Value))
                    Case "BarcodePermissions"
                        Dim serial As GSDControl.DataCarrierIdView = Nothing
                        PrintPermissions("GetBarCodePermissions", dta.GetBarCodePermissions(company, jobs.Dequeue(), serial))
                    Case "Permissions"
                        PrintPermissions("GetPermissions", dta.GetPermissions(company, jobs.Dequeue()))
                    Case Else
                        Console.WriteLine("unknown job " & job)
                End Select
            End While
            dta.DisconnectDB()
        End Using
        Return 0
    End Function

    ''' <summary>The card "chip-serial" as the encoder holds it.</summary>
    Private Function CardOf(ByVal cards As Dictionary(Of String, GKDLibCS.RFDataCarrier), ByVal id As String) As GKDLibCS.RFDataCarrier
        If Not cards.ContainsKey(id) Then cards(id) = New GKDLibCS.RFDataCarrier(New GKDLibCS.RFDataCarrierDescriptor(CByte(id.Split("-"c)(0)), CULng(id.Split("-"c)(1))), 0)
        Return cards(id)
    End Function

    ''' <summary>A sale of the ticket in the company's default price group, starting today.</summary>
    Private Function NewRequest(ByVal company As String, ByVal ticket As String) As GDevice.GRequest
        Dim request As New GDevice.GRequest()
        request.CompanyCode.Value = company
        request.PriceGroupCode.Value = GData.GDataProxy.GetCompany(company).PriceGroup_Code.Value
        request.TicketCode.Value = ticket
        request.RTicketsCodes.Add(New GDevice.GRTicketCode With {.TicketCode = ticket})
        Return request
    End Function

    Private Sub PrintPermissions(ByVal job As String, ByVal r As GSDControl.PermissionResponseView)
        If r Is Nothing Then Console.WriteLine(job & ": not in this encoding mode") : Return
        Console.WriteLine(job & ": " & r.RequestStatus.Value & " " & r.RequestStatus.Message & ", " & r.Permissions.Count & " permission(s)")
        For Each p As DALTALIN.DTAPermissionView In r.Permissions
            Console.WriteLine("  " & p.SerialNumber & " " & p.Label & " on " & p.DataCarrierId.ToString() & ", valid " & p.StartValididityDate & " - " & p.EndValidityDate & ", " & p.InfoDetail)
        Next
    End Sub

    Private Sub LoadDemo()
        Call (New GData.GDGlobal).GD.MDB.ExecuteQuery(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "demo.sql")))
    End Sub
End Module
