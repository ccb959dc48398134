''' <summary>
''' The host's part for the DTA access control: starts the DTA stand-in (stubs/DtaServices behind
''' stubs/SoapHost), points the Config table at it, makes the provider, Init, and runs the jobs
''' named on the command line, printing their results. The main data base gets the rows of demo.sql when it
''' has no ticket; the card encoder is the GKDLibCS stand-in, and the cards it wrote stay in memory for the run.
''' </summary>
Module Program
    ''' <summary>
    ''' The server listens on port 0, so the system picks a free port; Using stops it after the
    ''' provider disconnects. The order is: register the provider, Init, point the Config row at the
    ''' real port, then open the main data base.
    ''' </summary>
    Function Main(ByVal args As String()) As Integer
        Using server As SoapHost.SoapServer = SoapHost.SoapServer.Start(0, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DtaServices.dll"))
            Dim dta As New DALTALIN.GAccessControlDTA()
            GSDControl.GAccessControl.CurrentAccessControl = dta
            Console.WriteLine("Init: " & dta.Init())
            Dim config As DALTALIN.GCConfig = DALTALIN.GDataProxy.GetConfig()
            ' server.Port is the port actually bound. It is saved to Config before any job calls a
            ' service.
            config.BaseServiceURL = "http://127.0.0.1:" & server.Port
            config.Update()
            Dim gd As GData.GGData = (New GData.GDGlobal).GD
            ' The main data base: the data source GMain (INI\GData.ini) is the file of the data folder.
            Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\ODBC\ODBC.INI\GMain").SetValue("DBQ", IO.Path.Combine((New GBasic.GBGlobal).GB.GPath, "Db", "GData.mdb"))
            ' The DBQ value is written before gd.Init, so Init opens the data folder's GData.mdb.
            gd.Init()
            ' The demo rows go in only when the data base has no company at all. The company code
            ' is read after that, so it comes from the demo rows on a first run.
            If GData.GCompany.GetAllCompanies().Count = 0 Then LoadDemo()
            Dim company As String = gd.CompanyCode.Value
            Dim encoder As New GKDLibCS.BLLDevice()
            ' Cards are keyed by their "chip-serial" text. Later jobs naming the same id act on
            ' the same object, so layers written by one job stay for the next.
            Dim cards As New Dictionary(Of String, GKDLibCS.RFDataCarrier)
            Dim reservation As New DALTALIN.GOrder()
            ' The web shop's last contact, the reservation's ticket items still to produce (with their ticket) and the permission last produced.
            Dim contact As String = Nothing, toProduce As New Queue(Of KeyValuePair(Of String, GDevice.GTicketItem)), produced As String = Nothing
            ' Each job takes its own arguments off the same queue, so arguments follow their job
            ' name, as in "Encode 1-100 T1 Keycard 1-100". A missing argument makes Dequeue throw
            ' InvalidOperationException.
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
                        ' The name must match a member of EncodingModeEnum exactly, or Enum.Parse
                        ' throws. The mode is saved first, then read back through the provider.
                        config.EncodingMode = [Enum].Parse(GetType(GSDControl.GAccessControl.EncodingModeEnum), jobs.Dequeue())
                        config.Update()
                        Console.WriteLine("EncodingMode: " & dta.EncodingMode().ToString())
                    Case "Encode", "ProduceKeycard"
                        Dim card As GKDLibCS.RFDataCarrier = CardOf(cards, jobs.Dequeue())
                        ' "Encode" takes a card id and a ticket code. "ProduceKeycard" takes only
                        ' the card id and uses the next reserved ticket item. When none is left,
                        ' the job is skipped.
                        Dim request As GDevice.GRequest = If(job = "Encode", NewRequest(company, jobs.Dequeue()), ReservedRequest(company, toProduce))
                        If request Is Nothing Then Console.WriteLine(job & ": no reserved ticket left to produce") : Continue While
                        Dim r As GSDControl.EncodeKeycardResponseView = dta.EncodeKeycard(encoder, card, request, False, True, False)
                        ' The permission just made is kept, so a later "UpdateBarcode" can attach
                        ' a barcode to it.
                        produced = request.RTicketsCodes(1).PermissionUPID
                        Console.WriteLine("EncodeKeycard: " & r.Ok & " " & request.StatusText & ", layers on the card " & card.Layers.Length & ", permission " & request.RTicketsCodes(1).PermissionSerialNumber & " valid to " & request.StopValidityDate.Value)
                    Case "Keycard"
                        PrintPermissions("GetKeycardPermissions", dta.GetKeycardPermissions(company, CardOf(cards, jobs.Dequeue())))
                    Case "Barcode", "ProduceBarcode"
                        Dim request As GDevice.GRequest = If(job = "Barcode", NewRequest(company, jobs.Dequeue()), ReservedRequest(company, toProduce))
                        If request Is Nothing Then Console.WriteLine(job & ": no reserved ticket left to produce") : Continue While
                        Dim r As GSDControl.CreateBarcodePermissionsView = dta.CreateBarcodePermissions(request)
                        produced = request.RTicketsCodes(1).PermissionUPID
                        Console.WriteLine("CreateBarcodePermissions: " & r.Status.ToString() & If(r.BarcodePrintData Is Nothing, "", " barcode " & r.BarcodePrintData.Info & " format " & r.BarcodePrintData.Format & ", serial number " & request.SerialNumber.Value & ", valid to " & request.StopValidityDate.Value))
                    Case "BarcodePermissions"
                        Dim serial As GSDControl.DataCarrierIdView = Nothing
                        ' serial is filled by the call but is not printed.
                        PrintPermissions("GetBarCodePermissions", dta.GetBarCodePermissions(company, jobs.Dequeue(), serial))
                    Case "Permissions"
                        PrintPermissions("GetPermissions", dta.GetPermissions(company, jobs.Dequeue()))
                    Case "CancelById"
                        Dim id As String = jobs.Dequeue()
                        Console.WriteLine("CancelPermissionById: " & dta.CancelPermissionById(company, New GSDControl.DataCarrierIdView(id), jobs.Dequeue(), Date.Now).Value)
                    Case "Cancel"
                        ' Every permission found for the argument is cancelled one at a time, each
                        ' with its own result line.
                        For Each p As GSDControl.PermissionView In dta.GetPermissions(company, jobs.Dequeue()).Permissions
                            Console.WriteLine("CancelPermission " & p.Id & ": " & dta.CancelPermission(company, p).Value)
                        Next
                    Case "CancelKeycard"
                        Dim card As GKDLibCS.RFDataCarrier = CardOf(cards, jobs.Dequeue())
                        ' The cancel request lists, by id, every permission the card holds.
                        Dim request As New GDevice.GRequest()
                        request.CompanyCode.Value = company
                        For Each p As GSDControl.PermissionView In dta.GetKeycardPermissions(company, card).Permissions
                            request.RTicketsCodes.Add(New GDevice.GRTicketCode With {.PermissionUPID = p.Id})
                        Next
                        Console.WriteLine("CancelKeycard: " & dta.CancelKeycard(encoder, card, request) & ", layers on the card " & card.Layers.Length)
                    Case "BlockCarrier"
                        ' The carrier is blocked from now until one day later, with an empty
                        ' reason.
                        Console.WriteLine("BlockDataCarrier: " & dta.BlockDataCarrier(company, New GSDControl.DataCarrierIdView(jobs.Dequeue()), Date.Now, Date.Now.AddDays(1), "").Value)
                    Case "UnblockCarrier"
                        Console.WriteLine("UnblockDataCarrier: " & dta.UnblockDataCarrier(company, New GSDControl.DataCarrierIdView(jobs.Dequeue())).Value)
                    Case "BlockPermissions"
                        Dim permissions As New GSDControl.GPermissionCollection()
                        For Each p As GSDControl.PermissionView In dta.GetPermissions(company, jobs.Dequeue()).Permissions
                            permissions.Add(p)
                        Next
                        Console.WriteLine("BlockPermissions: " & permissions.Count & " permission(s), " & dta.BlockPermissions(company, permissions, Date.Now, Date.Now.AddDays(1), "").Value)
                    Case "UnblockPermission"
                        Dim id As String = jobs.Dequeue()
                        Console.WriteLine("UnblockPermission: " & dta.UnblockPermission(company, New GSDControl.DataCarrierIdView(id), jobs.Dequeue()).Value)
                    Case "Recycle"
                        Dim card As GKDLibCS.RFDataCarrier = CardOf(cards, jobs.Dequeue())
                        ' Only the card's descriptor is passed to the provider, wrapped in a new
                        ' Directory.
                        Console.WriteLine("RecycleDataCarrier: " & dta.RecycleDataCarrier(company, encoder, New GKDLibCS.Directory With {.Descriptor = card.Descriptor}).Value)
                    Case "Revoke"
                        Dim v As GSDControl.ValidationView = dta.RevokePermission(jobs.Dequeue(), "example")
                        Console.WriteLine("RevokePermission: " & v.Value & " " & v.Message)
                    Case "Validate"
                        Dim result As DALTALIN.SalesService.IdentificationValidationEnum
                        Dim v As GSDControl.ValidationView = dta.ValidateDataCarrier(company, New GSDControl.DataCarrierIdView(jobs.Dequeue()), result)
                        Console.WriteLine("ValidateDataCarrier: " & v.Value & " " & v.Message & ", " & result.ToString())
                    Case "Contact"
                        Dim person As New DALTALIN.ContactService.Contact With {.FirstName = jobs.Dequeue(), .LastName = jobs.Dequeue()}
                        Dim photo As String = jobs.Dequeue()
                        ' A photo argument of "-" saves the contact without a photo; any other
                        ' value is read as a file path. The contact id is kept for the next
                        ' "Reserve".
                        contact = New DtaServices.DtaWebShop(config.BaseServiceURL).SaveContact(person, If(photo = "-", Nothing, IO.File.ReadAllBytes(photo)))
                        Console.WriteLine("SaveContact (the web shop): contact " & contact & " " & person.FirstName & " " & person.LastName)
                    Case "Reserve"
                        ' Takes a product and a quantity; a quantity that is not a number makes
                        ' CInt throw.
                        Console.WriteLine("CreateReservedOrder (the web shop): confirmation number " & Reserve(jobs.Dequeue(), CInt(jobs.Dequeue()), contact))
                    Case "Reservation"
                        ' The argument is the confirmation number. The list of items to produce is
                        ' rebuilt in order, each ticket item paired with its order item's ticket
                        ' code. The Produce jobs consume this list.
                        reservation = dta.GetReservation(company, jobs.Dequeue(), False)
                        Console.WriteLine("GetReservation: " & reservation.ErrorCode.ToString() & If(reservation.Id Is Nothing, "", ", order " & reservation.Id & " total " & reservation.TotalPrice) &
                            If(reservation.Client Is Nothing, "", ", client " & reservation.Client.SurName.Value & " " & reservation.Client.Name.Value))
                        toProduce.Clear()
                        For Each item As DALTALIN.GOrderItem In reservation.OrderItems
                            Console.WriteLine("  " & item.Id & " " & item.Ticket.Code.Value & " x" & item.Operation.Quantity & ", ticket items " & String.Join(" ", item.TicketItems.Select(Function(t) t.Id)) & If(String.IsNullOrEmpty(item.PhotoPath), "", ", photo " & item.PhotoPath))
                            item.TicketItems.ForEach(Sub(t) toProduce.Enqueue(New KeyValuePair(Of String, GDevice.GTicketItem)(item.Ticket.Code.Value, t)))
                        Next
                    Case "UpdateBarcode"
                        Dim barcode As String = jobs.Dequeue()
                        ' A permission must have been made earlier in the run, by any encode or
                        ' barcode job. The barcode is attached to the first order item only.
                        If String.IsNullOrEmpty(produced) Then Console.WriteLine("UpdateBarcodeId: no reserved ticket produced") : Continue While
                        Dim item As DALTALIN.GOrderItem = reservation.OrderItems(0)
                        item.BarcodeIds = {New DALTALIN.GBarcodeId With {.PermissionId = produced, .SerialNumber = barcode}}
                        Console.WriteLine("UpdateBarcodeId: " & dta.UpdateBarcodeId(reservation).Value & ", permission " & produced & " barcode " & barcode)
                        ' The order is read back from the sales service to show which ticket item
                        ' now carries that permission's barcode. The casts throw if the service
                        ' returns other item or identification types.
                        Dim stored As DALTALIN.SalesService.TicketItem = CType(DALTALIN.GAccessControlDTA.GetSalesService().GetOrder(New DALTALIN.SalesService.GetOrderRequest With {.OrderId = reservation.Id}).Order.OrderItems(0), DALTALIN.SalesService.TicketOrderItem).TicketItems.First(Function(t) t.PermissionId = produced)
                        Console.WriteLine("  the service's order now: ticket item " & stored.Id & " on barcode " & CType(stored.Identifications(0), DALTALIN.SalesService.BarcodeIdentification).Identificator)
                    Case "Commit"
                        Console.WriteLine("CommitReservedOrder: " & dta.CommitReservedOrder(reservation).Value)
                    Case "Notifications"
                        Dim ns As DALTALIN.SalesMessageService.Notification() = dta.GetNotification()
                        ' A Nothing result prints "failed", and If(ns, {}) lets the loop run zero
                        ' times instead of throwing.
                        Console.WriteLine("GetNotification: " & If(ns Is Nothing, "failed", ns.Length & " notification(s)") & ", LastCall " & DALTALIN.GDataProxy.GetNotificationConfig().LastCall)
                        For Each n As DALTALIN.SalesMessageService.Notification In If(ns, {})
                            Console.WriteLine("  " & n.Name & ": " & n.Description(0).Text)
                        Next
                    Case "Pass"
                        Dim serial As String = jobs.Dequeue()
                        ' Takes a serial number and a second value, both passed to the turnstile
                        ' as given.
                        Console.WriteLine("PassGate (the turnstile): " & New DtaServices.DtaGate(config.BaseServiceURL).PassGate(serial, jobs.Dequeue()).ToString())
                    Case "Rides"
                        ' Rides from today to tomorrow, filtered on the permission serial given.
                        Dim rides As GSDControl.GCollectionGRideView = dta.GetRideHistory(company, Date.Today, Date.Today.AddDays(1), New GSDControl.GRideFilter With {.PermissionSerialNumber = jobs.Dequeue()}, False)
                        Console.WriteLine("GetRideHistory: " & rides.Count & " ride(s)")
                        For Each r As GSDControl.GRideView In rides
                            Console.WriteLine("  " & r.RideDate & " " & r.Location & " " & r.Operation)
                        Next
                    Case "PointOfSale"
                        Dim pos As DALTALIN.SalesConfigurationService.PointOfSale = DALTALIN.GAccessControlDTA.GetPointOfSaleByName(jobs.Dequeue())
                        Console.WriteLine("GetPointOfSaleByName: " & If(pos Is Nothing, "none", pos.Id & " " & pos.Name))
                    Case "SaleChannel"
                        Dim channel As DALTALIN.SalesConfigurationService.NamedClient = DALTALIN.GAccessControlDTA.GetSaleChannelByName(jobs.Dequeue())
                        Console.WriteLine("GetSaleChannelByName: " & If(channel Is Nothing, "none", channel.Name & " " & channel.Type.ToString()))
                    Case "PaymentType"
                        Dim pt As DALTALIN.PaymentConfigurationService.PaymentType = DALTALIN.GAccessControlDTA.GetDefaultElectronicPaymentType()
                        Console.WriteLine("GetDefaultElectronicPaymentType: " & If(pt Is Nothing, "none", pt.Id & " " & pt.ShortName))
                    Case "Lookups"
                        Dim product As String = jobs.Dequeue()
                        ' The product's catalogue id is looked up first, then the contractor for
                        ' that catalogue. The consumer code "AD" and price category "PC1" are
                        ' fixed.
                        Dim catalog As String = DALTALIN.GDataProxy.GetCatalogId(company, product)
                        Dim ticket As GData.GTicket = DALTALIN.GDataProxy.GetProduct(company, product, "AD")
                        Dim contractor As DALTALIN.GContractorCatalogue = DALTALIN.GDataProxy.GetContractorByCatalogueId(company, catalog)
                        Console.WriteLine("GDataProxy: catalogue " & catalog & ", contractor " & If(contractor Is Nothing, "none", contractor.ContractorId.Value) &
                            ", ticket " & If(ticket Is Nothing, "none", ticket.Code.Value & " " & DALTALIN.GDataProxy.GetProductObjectType(ticket).ToString()) &
                            ", consumer AD " & DALTALIN.GDataProxy.GetConsumerCategory(company, "AD").Code.Value & ", price category PC1 " & DALTALIN.GDataProxy.GetPriceCategory(company, "PC1").Code.Value)
                    Case Else
                        Console.WriteLine("unknown job " & job)
                End Select
            End While
            ' Disconnects the data base while the server is still up; the server stops at End
            ' Using.
            dta.DisconnectDB()
        End Using
        Return 0
    End Function

    ''' <summary>The card "chip-serial" as the encoder holds it.</summary>
    Private Function CardOf(ByVal cards As Dictionary(Of String, GKDLibCS.RFDataCarrier), ByVal id As String) As GKDLibCS.RFDataCarrier
        ' "1-100" becomes a descriptor with chip 1 and serial 100. The first part must fit a Byte
        ' (0 to 255), or CByte throws. The card is made once and cached.
        If Not cards.ContainsKey(id) Then cards(id) = New GKDLibCS.RFDataCarrier(New GKDLibCS.RFDataCarrierDescriptor(CByte(id.Split("-"c)(0)), CULng(id.Split("-"c)(1))), 0)
        Return cards(id)
    End Function

    ''' <summary>A sale of the ticket in the company's default price group, starting today.</summary>
    Private Function NewRequest(ByVal company As String, ByVal ticket As String) As GDevice.GRequest
        Dim request As New GDevice.GRequest()
        request.CompanyCode.Value = company
        ' The price group is the company's own default, read from the main data base.
        request.PriceGroupCode.Value = GData.GDataProxy.GetCompany(company).PriceGroup_Code.Value
        request.TicketCode.Value = ticket
        request.RTicketsCodes.Add(New GDevice.GRTicketCode With {.TicketCode = ticket})
        Return request
    End Function

    Private Sub PrintPermissions(ByVal job As String, ByVal r As GSDControl.PermissionResponseView)
        ' A Nothing response is reported as not available in this encoding mode, and nothing else
        ' is printed.
        If r Is Nothing Then Console.WriteLine(job & ": not in this encoding mode") : Return
        Console.WriteLine(job & ": " & r.RequestStatus.Value & " " & r.RequestStatus.Message & ", " & r.Permissions.Count & " permission(s)")
        For Each p As DALTALIN.DTAPermissionView In r.Permissions
            Console.WriteLine("  " & p.SerialNumber & " " & p.Label & " on " & p.DataCarrierId.ToString() & ", valid " & p.StartValididityDate & " - " & p.EndValidityDate & ", " & p.InfoDetail & If(p.IsBlocked, ", blocked", "") & If(p.IsCanceled, ", cancelled", ""))
        Next
    End Sub

    ''' <summary>The web shop's part: a reservation of QUANTITY tickets of the DTA product PRODUCT (adult, price category PC1)
    ''' for the contact (Nothing: none), its confirmation number.</summary>
    Private Function Reserve(ByVal product As String, ByVal quantity As Integer, ByVal contact As String) As String
        ' A single item with id "1", consumer "AD", price category "PC1" and a gross unit price of
        ' 45. AmountGrossSpecified must be True for the amount to be sent.
        Dim item As New DALTALIN.SalesService.TicketOrderItem With {.Id = "1", .ProductId = product, .ConsumerCategoryId = "AD", .PriceCategoryId = "PC1", .Quantity = quantity,
            .ContactId = contact, .UnitPrice = New DALTALIN.SalesService.Price With {.AmountGross = 45, .AmountGrossSpecified = True}}
        Dim order As New DALTALIN.SalesService.Order With {.[Date] = Date.Now, .ContactId = contact, .OrderItems = {item}}
        Return DALTALIN.GAccessControlDTA.GetSalesService().CreateReservedOrder(New DALTALIN.SalesService.CreateReservedOrderRequest With {.Order = order}).ConfirmationNumber
    End Function

    ''' <summary>A sale of the next reserved ticket item to produce (Nothing when none is left): its ticket, with the item.</summary>
    Private Function ReservedRequest(ByVal company As String, ByVal toProduce As Queue(Of KeyValuePair(Of String, GDevice.GTicketItem))) As GDevice.GRequest
        ' Items come out first in, first out, in the order "Reservation" queued them.
        If toProduce.Count = 0 Then Return Nothing
        Dim reserved As KeyValuePair(Of String, GDevice.GTicketItem) = toProduce.Dequeue()
        Dim request As GDevice.GRequest = NewRequest(company, reserved.Key)
        ' Ties the reserved ticket item to the request's ticket code, so production is recorded
        ' against that item.
        request.RTicketsCodes(1).TicketItem = reserved.Value
        Return request
    End Function

    Private Sub LoadDemo()
        ' The whole demo.sql file is sent as one query.
        Call (New GData.GDGlobal).GD.MDB.ExecuteQuery(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "demo.sql")))
    End Sub
End Module
