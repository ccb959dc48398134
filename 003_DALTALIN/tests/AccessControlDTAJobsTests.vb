''' <summary>
''' The DTA provider's cancel, block, validation, reservation, notification, ride and look-up jobs, as the host
''' joins it (see AccessControlDTATests), against the stand-in services.
''' </summary>
Partial Public Class AccessControlDTATests
    ''' <summary>
    ''' Builds a sale of the ticket SKI and encodes it on the carrier, failing the test unless
    ''' EncodeKeycard reports Ok. It returns the permission serial number that the encode left in
    ''' the code entry at index 1, the same entry that Produce fills with a ticket item.
    ''' </summary>
    Private Shared Function Encode(ByVal dta As DALTALIN.GAccessControlDTA, ByVal c As GKDLibCS.RFDataCarrier) As String
        Dim request As GDevice.GRequest = Sale("SKI")
        Assert.True(dta.EncodeKeycard(New GKDLibCS.BLLDevice(), c, request, False, True, False).Ok)
        Return request.RTicketsCodes(1).PermissionSerialNumber
    End Function

    ''' <summary>Runs SQL on the DALTALIN data base between a disconnect and a connect of the provider.</summary>
    Private Shared Function ConfigDB(ByVal dta As DALTALIN.GAccessControlDTA, ByVal sql As String) As Boolean
        ' The provider's own connection is closed before a separate GMDB runs the SQL, and it is
        ' reopened at the end.
        dta.DisconnectDB()
        Dim db As New GBasic.GMDB()
        ' AndAlso skips the SQL when Init fails, so ok is False without a query being run.
        Dim ok As Boolean = db.Init("DALTALIN") AndAlso db.ExecuteQuery(sql)
        db.Dispose()
        ' And, unlike AndAlso, always evaluates ConnectDB, so the provider is reconnected even
        ' when the SQL failed. The result is True only when both steps succeed.
        Return ok And dta.ConnectDB()
    End Function

    ''' <summary>
    ''' Five ways of removing a permission (cancel, cancel by id, cancel of the key card, recycle
    ''' and revoke), each on a fresh card, are each followed by a look-up that finds none.
    ''' </summary>
    <Fact>
    Public Sub CancelRecycleAndRevoke_LeaveNoPermissionOnTheCarrier()
        ' Every test starts its own server and points the provider at that server's port; Using
        ' stops the server when the test ends.
        Using server As SoapHost.SoapServer = StartServer()
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                SetMode(GSDControl.GAccessControl.EncodingModeEnum.Layers)
                ' Card(n) is looked up as carrier id "1-n", so Card(1) is "1-1" and Card(2),
                ' below, is "1-2".
                Encode(dta, Card(1))
                ' Assert.Single requires exactly one permission after one encode and returns it
                ' for the cancel.
                Dim p As GSDControl.PermissionView = Assert.Single(dta.GetPermissions("C1", "1-1").Permissions.Cast(Of GSDControl.PermissionView))
                Assert.True(dta.CancelPermission("C1", p).Value)
                Assert.Empty(dta.GetPermissions("C1", "1-1").Permissions)
                ' The Encode call in the argument list runs first, so card 2 is encoded before its
                ' serial number is passed to CancelPermissionById.
                Assert.True(dta.CancelPermissionById("C1", New GSDControl.DataCarrierIdView("1-2"), Encode(dta, Card(2)), Date.Now).Value)
                Assert.Empty(dta.GetPermissions("C1", "1-2").Permissions)
                ' This request is built by hand rather than by Sale: it carries company C1 and one
                ' code entry whose PermissionUPID is the serial number Encode returned.
                Dim c3 As GKDLibCS.RFDataCarrier = Card(3), request As New GDevice.GRequest()
                request.CompanyCode.Value = "C1"
                request.RTicketsCodes.Add(New GDevice.GRTicketCode With {.PermissionUPID = Encode(dta, c3)})
                Assert.True(dta.CancelKeycard(New GKDLibCS.BLLDevice(), c3, request))
                ' The cancel also removes the layer that the encode wrote on the carrier object.
                Assert.Empty(c3.Layers)
                Dim c4 As GKDLibCS.RFDataCarrier = Card(4)
                Encode(dta, c4)
                ' The carrier is named only by a Directory carrying c4's Descriptor.
                Assert.True(dta.RecycleDataCarrier("C1", New GKDLibCS.BLLDevice(), New GKDLibCS.Directory With {.Descriptor = c4.Descriptor}).Value)
                Assert.Empty(dta.GetPermissions("C1", "1-4").Permissions)
                ' RevokePermission takes the serial number and a text and no company, yet the
                ' look-up under C1 afterwards finds nothing.
                Assert.True(dta.RevokePermission(Encode(dta, Card(5)), "test").Value)
                Assert.Empty(dta.GetPermissions("C1", "1-5").Permissions)
            Finally
                ' The provider's connection is closed even when an assertion throws.
                dta.DisconnectDB()
            End Try
        End Using
    End Sub

    ''' <summary>Blocks read back: a blocked carrier fails validation and is refused at the gate (the ride history
    ''' and the notifications show it); a blocked permission reads as blocked. With the service down, a carrier's block
    ''' and unblock fail.</summary>
    <Fact>
    Public Sub BlockedCarrierAndPermission_ReadBackInValidationRidesAndNotifications()
        Using server As SoapHost.SoapServer = StartServer()
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                SetMode(GSDControl.GAccessControl.EncodingModeEnum.Layers)
                Dim serial As String = Encode(dta, Card(1)), id As New GSDControl.DataCarrierIdView("1-1")
                ' ValidateDataCarrier fills result through its third argument.
                Dim result As DALTALIN.SalesService.IdentificationValidationEnum
                Assert.Empty(dta.GetNotification())
                Dim lastCall As Date = DALTALIN.GDataProxy.GetNotificationConfig().LastCall
                Assert.True(dta.BlockDataCarrier("C1", id, Date.Now, Date.Now, "").Value)
                Assert.True(dta.ValidateDataCarrier("C1", id, result).Value)
                Assert.Equal(DALTALIN.SalesService.IdentificationValidationEnum.IdentificationBlocked, result)
                Assert.Equal(DALTALIN.PermissionService.AccessInfoEnum.BLOCKED, New DtaServices.DtaGate("http://127.0.0.1:" & server.Port).PassGate(serial, "Summit"))
                Assert.True(dta.UnblockDataCarrier("C1", id).Value)
                ' The return value is ignored here; only the validation result is checked.
                dta.ValidateDataCarrier("C1", id, result)
                Assert.Equal(DALTALIN.SalesService.IdentificationValidationEnum.OK, result)
                ' The filter restricts the ride history to today and to this permission's serial
                ' number.
                Dim rides As GSDControl.GCollectionGRideView = dta.GetRideHistory("C1", Date.Today, Date.Today, New GSDControl.GRideFilter With {.PermissionSerialNumber = serial}, False)
                Assert.Equal("Summit", Assert.Single(rides.Cast(Of GSDControl.GRideView)).Location)
                ' The notifications come back in the order of the calls: Block first, then
                ' Unblock.
                Assert.Equal({"Block", "Unblock"}, dta.GetNotification().Select(Function(n) n.Name))
                Assert.True(DALTALIN.GDataProxy.GetNotificationConfig().LastCall > lastCall)
                Dim permissions As New GSDControl.GPermissionCollection()
                permissions.Add(dta.GetPermissions("C1", "1-1").Permissions(0))
                Assert.True(dta.BlockPermissions("C1", permissions, Date.Now, Date.Now, "").Value)
                Assert.True(CType(dta.GetPermissions("C1", "1-1").Permissions(0), GSDControl.PermissionView).IsBlocked)
                Assert.True(dta.UnblockPermission("C1", id, serial).Value)
                Assert.False(CType(dta.GetPermissions("C1", "1-1").Permissions(0), GSDControl.PermissionView).IsBlocked)
                ' Once the server is stopped, block and unblock return a False Value rather than
                ' throwing, which the Assert.False calls depend on.
                server.Stop()
                Assert.False(dta.BlockDataCarrier("C1", id, Date.Now, Date.Now, "").Value)
                Assert.False(dta.UnblockDataCarrier("C1", id).Value)
            Finally
                dta.DisconnectDB()
            End Try
        End Using
    End Sub

    ''' <summary>On a machine ahead of UTC, the last call read back from the data base (as at a restart) still asks
    ''' for the notifications since that time.</summary>
    <Fact>
    Public Sub Notifications_AheadOfUtc_AreAskedFromTheStoredLastCall()
        ' Etc/GMT-2 uses the POSIX sign convention and means UTC+2, so a local time of 12:00 is
        ' 10:00 UTC.
        InZone("Etc/GMT-2", Sub()
            Using server As SoapHost.SoapServer = StartServer()
                Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
                Try
                    SetMode(GSDControl.GAccessControl.EncodingModeEnum.Layers)
                    Encode(dta, Card(1))
                    ' The first GetNotification sets the last call that the later read must use.
                    Assert.NotNull(dta.GetNotification())
                    Assert.True(dta.BlockDataCarrier("C1", New GSDControl.DataCarrierIdView("1-1"), Date.Now, Date.Now, "").Value)
                    ' After Reset, the block above must still come back as the single
                    ' notification, now asked from the stored time.
                    DALTALIN.GDataProxy.Reset()
                    Assert.Equal("Block", Assert.Single(dta.GetNotification()).Name)
                Finally
                    dta.DisconnectDB()
                End Try
            End Using
        End Sub)
    End Sub

    ''' <summary>The web shop's reservation of SKI (product P1) for the contact (Nothing: none); its confirmation number.</summary>
    Private Shared Function Reserve(ByVal quantity As Integer, ByVal contact As String) As String
        ' AmountGrossSpecified must be True for the gross amount of 45 to be serialized with the
        ' item; the contact is set both on the item and on the order.
        Dim item As New DALTALIN.SalesService.TicketOrderItem With {.Id = "1", .ProductId = "P1", .ConsumerCategoryId = "AD", .PriceCategoryId = "PC1", .Quantity = quantity,
            .ContactId = contact, .UnitPrice = New DALTALIN.SalesService.Price With {.AmountGross = 45, .AmountGrossSpecified = True}}
        ' The order is created directly through the sales service, the way the web shop would
        ' create it, and only its confirmation number is returned.
        Return DALTALIN.GAccessControlDTA.GetSalesService().CreateReservedOrder(New DALTALIN.SalesService.CreateReservedOrderRequest With {
            .Order = New DALTALIN.SalesService.Order With {.ContactId = contact, .OrderItems = {item}}}).ConfirmationNumber
    End Function

    ''' <summary>The request the cash desk makes to produce a reserved ticket item: a sale of its ticket with the item.</summary>
    Private Shared Function Produce(ByVal item As GDevice.GTicketItem) As GDevice.GRequest
        Dim request As GDevice.GRequest = Sale("SKI")
        ' The reserved ticket item goes into the code entry at index 1, the entry that the encode
        ' and CreateBarcodePermissions fill.
        request.RTicketsCodes(1).TicketItem = item
        Return request
    End Function

    ''' <summary>A reservation the web shop took is read, its ticket produced on a barcode, the barcode of that permission
    ''' updated and the reservation committed; then it is produced, and a second commit is refused by the service. A
    ''' number in the wrong format is not looked up.</summary>
    <Fact>
    Public Sub Reservation_IsReadProducedOnABarcodeUpdatedAndCommittedOnce()
        Using server As SoapHost.SoapServer = StartServer()
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                ' In bar-code mode the permission is created by CreateBarcodePermissions, not
                ' written on a carrier.
                SetMode(GSDControl.GAccessControl.EncodingModeEnum.BarCodeCard)
                Dim number As String = Reserve(1, Nothing)
                ' With its first character removed, the number is refused as
                ' ErrInvalidConfirmationNumber.
                Assert.Equal(DALTALIN.GetOrderError.ErrInvalidConfirmationNumber, dta.GetReservation("C1", number.Substring(1), False).ErrorCode)
                Dim order As DALTALIN.GOrder = dta.GetReservation("C1", number, False)
                Assert.Equal(DALTALIN.GetOrderError.Success, order.ErrorCode)
                Assert.Equal("SKI", Assert.Single(order.OrderItems).Ticket.Code.Value)
                ' With a quantity of 1 the reservation has a single ticket item, at index 0.
                Dim request As GDevice.GRequest = Produce(order.OrderItems(0).TicketItems(0))
                Dim view As GSDControl.CreateBarcodePermissionsView = dta.CreateBarcodePermissions(request)
                Assert.Equal(GSDControl.CreateBarcodePermissionsStatusEnum.Success, view.Status)
                Dim permission As String = request.RTicketsCodes(1).PermissionUPID
                ' The permission is found again by the printed barcode Info; its serial number
                ' equals the PermissionUPID that the create wrote into the request.
                Assert.Equal(permission, CType(Assert.Single(dta.GetBarCodePermissions("C1", view.BarcodePrintData.Info, Nothing).Permissions), DALTALIN.DTAPermissionView).SerialNumber)
                ' The barcode 900000000017 is tied to the permission and written through
                ' UpdateBarcodeId; it is then read back from the service as the ticket item's only
                ' BarcodeIdentification.
                order.OrderItems(0).BarcodeIds = {New DALTALIN.GBarcodeId With {.PermissionId = permission, .SerialNumber = "900000000017"}}
                Assert.True(dta.UpdateBarcodeId(order).Value)
                Dim stored As DALTALIN.SalesService.TicketItem = CType(DALTALIN.GAccessControlDTA.GetSalesService().GetOrder(New DALTALIN.SalesService.GetOrderRequest With {.OrderId = order.Id}).Order.OrderItems(0), DALTALIN.SalesService.TicketOrderItem).TicketItems(0)
                Assert.Equal("900000000017", CType(Assert.Single(stored.Identifications), DALTALIN.SalesService.BarcodeIdentification).Identificator)
                Assert.True(dta.CommitReservedOrder(order).Value)
                ' After the commit, the same number reads as ErrAlreadyProduced instead of
                ' Success.
                Assert.Equal(DALTALIN.GetOrderError.ErrAlreadyProduced, dta.GetReservation("C1", number, False).ErrorCode)
                ' The repeated commit returns a False Value whose message carries the service's
                ' ReservedOrderNotFound.
                Dim again As GSDControl.ValidationView = dta.CommitReservedOrder(order)
                Assert.False(again.Value)
                Assert.Contains("ReservedOrderNotFound", again.Message)
            Finally
                dta.DisconnectDB()
            End Try
        End Using
    End Sub

    ''' <summary>A reserved ticket produced on a key card: the layer written holds its permission, which the card reads
    ''' back and the reservation's ticket item names; a ticket item the service doesn't hold fails and writes nothing.</summary>
    <Fact>
    Public Sub ReservedTicket_IsProducedOnAKeycard_AnUnknownItemFails()
        Using server As SoapHost.SoapServer = StartServer()
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                SetMode(GSDControl.GAccessControl.EncodingModeEnum.Layers)
                ' A quantity of 2 yields two ticket items, and the second one (index 1) is
                ' produced.
                Dim order As DALTALIN.GOrder = dta.GetReservation("C1", Reserve(2, Nothing), False)
                Dim c As GKDLibCS.RFDataCarrier = Card(7), request As GDevice.GRequest = Produce(order.OrderItems(0).TicketItems(1))
                Assert.True(dta.EncodeKeycard(New GKDLibCS.BLLDevice(), c, request, False, True, False).Ok)
                Assert.Single(c.Layers)
                Dim permission As String = request.RTicketsCodes(1).PermissionUPID
                Assert.Equal(permission, CType(Assert.Single(dta.GetKeycardPermissions("C1", c).Permissions), DALTALIN.DTAPermissionView).SerialNumber)
                Dim stored As DALTALIN.SalesService.TicketOrderItem = DALTALIN.GAccessControlDTA.GetSalesService().GetOrder(New DALTALIN.SalesService.GetOrderRequest With {.OrderId = order.Id}).Order.OrderItems(0)
                ' Only the produced item gets a PermissionId; the first stays Nothing, giving
                ' {Nothing, permission}.
                Assert.Equal({Nothing, permission}, stored.TicketItems.Select(Function(t) t.PermissionId))
                ' R9-1-T1 is a ticket item id that the service does not hold.
                Dim c8 As GKDLibCS.RFDataCarrier = Card(8), unknown As GDevice.GRequest = Produce(New GDevice.GTicketItem("R9-1-T1", 0))
                Assert.False(dta.EncodeKeycard(New GKDLibCS.BLLDevice(), c8, unknown, False, True, False).Ok)
                Assert.Empty(c8.Layers)
                ' After the failed encode, PermissionUPID is an empty string rather than Nothing.
                Assert.Equal("", unknown.RTicketsCodes(1).PermissionUPID)
            Finally
                dta.DisconnectDB()
            End Try
        End Using
    End Sub

    ''' <summary>A reservation naming a contact the web shop registered is read with its client and the client's photo.</summary>
    <Fact>
    Public Sub Reservation_WithAContact_IsReadWithItsClientAndPhoto()
        Using server As SoapHost.SoapServer = StartServer()
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                ' These arbitrary bytes only have to come back unchanged from the file at
                ' PhotoPath.
                Dim photo As Byte() = {&HFF, &HD8, &HFF, &HE0, 1, 2, 3}
                ' SaveContact returns the id of the registered contact, and that id is used for
                ' the reservation.
                Dim contact As String = New DtaServices.DtaWebShop("http://127.0.0.1:" & server.Port).SaveContact(New DALTALIN.ContactService.Contact With {
                    .FirstName = "Anna", .LastName = "Muster", .Gender = DALTALIN.ContactService.GenderTypeEnum.Female, .GenderSpecified = True, .Email = "anna@example.test"}, photo)
                Dim order As DALTALIN.GOrder = dta.GetReservation("C1", Reserve(1, contact), False)
                Assert.Equal(DALTALIN.GetOrderError.Success, order.ErrorCode)
                ' The client mapping is traced here: FirstName Anna goes to SurName, LastName
                ' Muster to Name, Gender Female to Sex "F", and Email to Mail.
                Assert.Equal({"Anna", "Muster", "F", "anna@example.test"}, {order.Client.SurName.Value, order.Client.Name.Value, order.Client.Sex.Value, order.Client.Mail.Value})
                Assert.Equal(photo, IO.File.ReadAllBytes(order.OrderItems(0).PhotoPath))
            Finally
                dta.DisconnectDB()
            End Try
        End Using
    End Sub

    ''' <summary>A reservation is read when its contact is unknown to the contact service (no client) and when a linked
    ''' item or a package's sub-item comes without a unit price.</summary>
    <Fact>
    Public Sub Reservation_WithAnUnknownContactOrUnpricedSubItems_IsRead()
        Using server As SoapHost.SoapServer = StartServer()
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                ' K99 was never registered, so the read still succeeds but the order has no
                ' Client.
                Dim order As DALTALIN.GOrder = dta.GetReservation("C1", Reserve(1, "K99"), False)
                Assert.Equal(DALTALIN.GetOrderError.Success, order.ErrorCode)
                Assert.Null(order.Client)
                ' This item has no UnitPrice and is used both as the ticket's linked item and as
                ' the package's sub-item.
                Dim unpriced As New DALTALIN.SalesService.OrderItem With {.Id = "S", .ProductId = "P1", .ConsumerCategoryId = "AD", .PriceCategoryId = "PC1", .Quantity = 1}
                Dim ticket As New DALTALIN.SalesService.TicketOrderItem With {.Id = "1", .ProductId = "P1", .ConsumerCategoryId = "AD", .PriceCategoryId = "PC1", .Quantity = 1, .OrderItems = {unpriced}}
                Dim package As New DALTALIN.SalesService.PackageOrderItem With {.Id = "2", .ProductId = "P1", .ConsumerCategoryId = "AD", .PriceCategoryId = "PC1", .Quantity = 1, .PackageOrderSubItems = {unpriced}}
                ' This order has no ContactId at all.
                Dim number As String = DALTALIN.GAccessControlDTA.GetSalesService().CreateReservedOrder(New DALTALIN.SalesService.CreateReservedOrderRequest With {
                    .Order = New DALTALIN.SalesService.Order With {.OrderItems = {ticket, package}}}).ConfirmationNumber
                order = dta.GetReservation("C1", number, False)
                Assert.Equal(DALTALIN.GetOrderError.Success, order.ErrorCode)
                ' Each of the two order items, the ticket and the package, has exactly one linked
                ' operation, and both linked operations carry the ticket SKI.
                Assert.Equal({"SKI", "SKI"}, order.OrderItems.Select(Function(i) Assert.Single(i.LinkedOperations).Ticket.Code.Value))
            Finally
                dta.DisconnectDB()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Lookups_FindThePointOfSaleSaleChannelPaymentTypeAndProduct()
        Using server As SoapHost.SoapServer = StartServer()
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                ' The name pos1 finds the point of sale whose id is POS1.
                Assert.Equal("POS1", DALTALIN.GAccessControlDTA.GetPointOfSaleByName("pos1").Id)
                ' An unknown name yields Nothing, not an exception.
                Assert.Null(DALTALIN.GAccessControlDTA.GetPointOfSaleByName("none"))
                ' Asking for demo returns a channel named DEMO, so the name match ignores case.
                Assert.Equal("DEMO", DALTALIN.GAccessControlDTA.GetSaleChannelByName("demo").Name)
                ' The default electronic type among the active ones (PT1 is default but inactive).
                Assert.Equal("PT3", DALTALIN.GAccessControlDTA.GetDefaultElectronicPaymentType().Id)
                ' The catalog is looked up by company and product id; here it is CAT1.
                Assert.Equal("CAT1", DALTALIN.GDataProxy.GetCatalogId("C1", "P1"))
                ' The product P1 in consumer category AD resolves to the ticket code SKI.
                Assert.Equal("SKI", DALTALIN.GDataProxy.GetProduct("C1", "P1", "AD").Code.Value)
            Finally
                dta.DisconnectDB()
            End Try
        End Using
    End Sub

    ''' <summary>Without a Config row no service is asked: the look-up answers nothing, the calls fail.</summary>
    <Fact>
    Public Sub EmptyConfig_NoServiceIsAsked()
        Using server As SoapHost.SoapServer = StartServer()
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                ' All Config rows are first copied to ConfigKept and then deleted, so the Finally
                ' block can restore them.
                Assert.True(ConfigDB(dta, "CREATE TABLE ConfigKept AS SELECT * FROM Config; DELETE FROM Config"))
                Assert.Null(DALTALIN.GAccessControlDTA.GetDefaultElectronicPaymentType())
                ' xUnit's Assert.Throws matches the exact type, so GetSalesService has to throw
                ' System.Exception itself and not a subclass of it.
                Assert.Throws(Of Exception)(Function() DALTALIN.GAccessControlDTA.GetSalesService())
                ' CheckOnlineServer reports the missing configuration in its message instead of
                ' throwing.
                Assert.Equal("Missing DALTALIN configuration", dta.CheckOnlineServer("C1").Message)
            Finally
                ' The data folder is the one of the process's first test: the row comes back for the others.
                ConfigDB(dta, "INSERT INTO Config SELECT * FROM ConfigKept; DROP TABLE ConfigKept")
                ' The restore SQL runs before this disconnect, because ConfigDB reconnects the
                ' provider when it finishes.
                dta.DisconnectDB()
            End Try
        End Using
    End Sub
End Class
