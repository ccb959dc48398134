Imports System.Web.Services.Protocols

''' <summary>Starts the contractor system stand-in once for all tests.</summary>
Public Class StandIn
    Implements IDisposable
    Public ReadOnly Server As SoapHost.SoapServer = SoapHost.SoapServer.Start(0, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ContractorSystem.dll"))

    ''' <summary>
    ''' The default contractor "4711" is the id GetContractorData reports. OtherContractorIsRefused
    ''' passes "0815" to get a refused client.
    ''' </summary>
    Public Function Client(Optional ByVal contractorId As String = "4711") As ContractorService
        Return New ContractorService With {.Url = Server.Url("ContractorSystemService"),
            .AuthenticationHeaderValue = New AuthenticationHeader With {.ContractorId = contractorId, .UserName = "test", .Password = "test"}}
    End Function

    ''' <summary>
    ''' Stops the shared server once, after the last test of the class.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Stop()
    End Sub
End Class

Public Class ContractorServiceTests
    Implements IClassFixture(Of StandIn)

    Private ReadOnly standIn As StandIn
    ''' <summary>
    ''' xUnit builds a new instance per test, so each test gets a fresh proxy against the same
    ''' shared server.
    ''' </summary>
    Private ReadOnly s As ContractorService

    Public Sub New(ByVal standIn As StandIn)
        Me.standIn = standIn
        s = standIn.Client()
    End Sub

    ''' <summary>
    ''' Card identifications let tests find permissions again by code through the identification
    ''' calls and GetPermissions.
    ''' </summary>
    Private Shared Function Card(ByVal code As String) As Identification
        Return New GenericIdentification With {.Identificator = code, .Type = "Card"}
    End Function

    ''' <summary>Books one ticket item of DAY for each identification code given; returns the confirmation.</summary>
    Private Function Book(ByVal validFrom As Date, ByVal ParamArray codes As String()) As OrderConfirmation
        ' Quantity equals the number of codes, so every code gets its own ticket item.
        ' ValidFromSpecified must be set or the date is not sent. Example: Book(d, "a", "b") gives
        ' quantity 2 with two TicketItems.
        Dim item As New TicketOrderItem With {.ProductId = "DAY", .Quantity = CULng(codes.Length), .ValidFrom = validFrom, .ValidFromSpecified = True,
            .TicketItems = codes.Select(Function(c) New TicketItem With {.Identifications = {Card(c)}}).ToArray()}
        ' One order is sent, so the single confirmation is at index 0.
        Return s.BookOrders({New OrderInformation With {.Order = New Order With {.OrderItems = {item}}}})(0)
    End Function

    <Fact>
    Public Sub FetchesCatalogueAndContractorData()
        ' DAY must be in the catalogue, because Book orders that product.
        Assert.Contains("DAY", s.GetProductCatalog().Products.Select(Function(p) p.Id))
        Assert.Equal("4711", s.GetContractorData().Id)
    End Sub

    <Fact>
    Public Sub BookedOrderIsReadBack()
        Dim c As OrderConfirmation = Book(New Date(2031, 3, 1), "book-1", "book-2")
        Assert.Null(c.ErrorInformation)
        Assert.Equal(2, c.TicketItems.Length)
        ' TicketItems(1) belongs to "book-2", because ticket items come back in the order of the
        ' codes.
        Dim p As Permission = s.GetPermission(c.TicketItems(1).PermissionSerialNumber)
        Assert.Equal("DAY", p.ProductId)
        Assert.Equal(New Date(2031, 3, 1), p.ValidityStartDate)
        Assert.Equal("book-2", DirectCast(p.Identifications(0), GenericIdentification).Identificator)
    End Sub

    <Fact>
    Public Sub UnknownProductIsRefused()
        ' A plain OrderItem for an unknown product is refused per order: the error comes in
        ' ErrorInformation rather than as a fault, and no ticket items are returned.
        Dim item As New OrderItem With {.ProductId = "NONE", .Quantity = 1}
        Dim c As OrderConfirmation = s.BookOrders({New OrderInformation With {.Order = New Order With {.OrderItems = {item}}}})(0)
        Assert.Equal("UnknownProduct", c.ErrorInformation.ErrorCode)
        Assert.Null(c.TicketItems)
    End Sub

    <Fact>
    Public Sub CancelsItemsAndTicketItemsOnce()
        Dim c As OrderConfirmation = Book(Date.Today, "cancel-1", "cancel-2")
        ' An empty error array means every item went through. Only ticket item 0 is cancelled;
        ' item 1 stays active.
        Assert.Empty(s.CancelTicketItems({New TicketItemIdentifier With {.OrderId = c.OrderId, .TicketItemId = c.TicketItems(0).Id}}))
        Assert.True(s.GetPermission(c.TicketItems(0).PermissionSerialNumber).Cancelled)
        Assert.False(s.GetPermission(c.TicketItems(1).PermissionSerialNumber).Cancelled)
        ' Cancelling the same ticket item again yields exactly one AlreadyCancelled error.
        Dim again As CancelationError() = s.CancelTicketItems({New TicketItemIdentifier With {.OrderId = c.OrderId, .TicketItemId = c.TicketItems(0).Id}})
        Assert.Equal("AlreadyCancelled", Assert.Single(again).ErrorCode)
        ' Cancelling order item "1" also cancels the remaining ticket item of the order.
        Assert.Empty(s.CancelItems({New ItemIdentifier With {.OrderId = c.OrderId, .ItemId = "1"}}))
        Assert.True(s.GetPermission(c.TicketItems(1).PermissionSerialNumber).Cancelled)
        Assert.Equal("UnknownItem", Assert.Single(s.CancelItems({New ItemIdentifier With {.OrderId = c.OrderId, .ItemId = "9"}})).ErrorCode)
    End Sub

    <Fact>
    Public Sub BlocksAndUnblocksIdentifications()
        Dim serial As String = Book(Date.Today, "ident-1").TicketItems(0).PermissionSerialNumber
        ' Blocking by identification blocks the permission booked for it, and the given reason is
        ' carried over.
        Assert.Empty(s.BlockIdentifications({New BlockIdentificationCallItem With {.Identification = Card("ident-1"), .BlockingReason = BlockingReasonEnum.NewCard}}))
        Dim p As Permission = s.GetPermission(serial)
        Assert.True(p.Blocked)
        Assert.Equal(BlockingReasonEnum.NewCard, p.BlockingReason)
        Assert.Empty(s.UnblockIdentifications({Card("ident-1")}))
        Assert.False(s.GetPermission(serial).Blocked)
        ' An unknown identification gives a per-item error, not a fault.
        Assert.Equal("UnknownIdentification", Assert.Single(s.BlockIdentifications({New BlockIdentificationCallItem With {.Identification = Card("nobody")}})).ErrorCode)
    End Sub

    <Fact>
    Public Sub BlocksUpdatesAndUnblocksPermissions()
        Dim serial As String = Book(Date.Today, "perm-1").TicketItems(0).PermissionSerialNumber
        ' BlockingReasonSpecified is needed, or Refund would not be sent.
        Assert.Empty(s.BlockPermissions({New BlockPermissionCallItem With {.PermissionSerialNumber = serial, .BlockingReason = BlockingReasonEnum.Refund, .BlockingReasonSpecified = True}}))
        Assert.True(s.GetPermission(serial).Blocked)
        Assert.Equal(BlockingReasonEnum.Refund, s.GetPermission(serial).BlockingReason)
        ' The new end date is applied only because NewValidityEndDateSpecified is True.
        Assert.Empty(s.UpdatePermissions({New UpdatePermissionCallItem With {.PermissionSerialNumber = serial, .NewDisplayText = "Hello",
            .NewValidityEndDate = New Date(2040, 1, 1), .NewValidityEndDateSpecified = True}}))
        Assert.Equal("Hello", s.GetPermission(serial).DisplayText)
        Assert.Equal(New Date(2040, 1, 1), s.GetPermission(serial).ValidityEndDate)
        Assert.Empty(s.UnblockPermissions({serial}))
        Assert.False(s.GetPermission(serial).Blocked)
        ' Unblocking a serial that is no longer blocked, and an unknown one, both give errors in
        ' input order.
        Dim errors As PermissionError() = s.UnblockPermissions({serial, "404"})
        Assert.Equal({serial, "404"}, errors.Select(Function(e) e.PermissionSerialNumber).ToArray())
    End Sub

    <Fact>
    Public Sub QueriesConsumptionOnlineStatusAndVersion()
        Dim c As OrderConfirmation = Book(Date.Today, "query-1", "query-2")
        Dim gate As New ContractorSystem.ContractorGate(standIn.Server.Url("ContractorSystemService"))
        Dim before As Date = Date.Now
        ' Two passes are made on the first ticket item. FirstUsage must still equal the UsageTime
        ' of history entry 1 and fall between before and now.
        Assert.True(gate.PassGate(c.TicketItems(0).PermissionSerialNumber, "G1"))
        Assert.True(gate.PassGate(c.TicketItems(0).PermissionSerialNumber, "G2"))
        ' The serials of both ticket items plus an unknown "404" are sent, and the answers come
        ' back in that order.
        Dim items As ConsumptionItem() = s.CheckOrderConsumptionStatus(c.TicketItems.Select(Function(t) t.PermissionSerialNumber).Concat({"404"}).
            Select(Function(x) New ConsumptionIdentifier With {.PermissionSerialNumber = x}).ToArray())
        Assert.Null(items(0).ErrorInformation)
        Assert.True(items(0).Consumed)
        Assert.InRange(items(0).FirstUsage, before, Date.Now)
        Assert.Equal(DirectCast(s.GetPermission(c.TicketItems(0).PermissionSerialNumber).HistoryEntries(1), AccessHistoryEntry).UsageTime, items(0).FirstUsage)
        ' The second ticket item never passed a gate, so it is not consumed.
        Assert.False(items(1).Consumed)
        Assert.Equal("UnknownPermission", items(2).ErrorInformation.ErrorCode)
        Assert.All(s.CheckOnlineStatus(), Sub(l) Assert.True(l.SystemOnlineFlag))
        ' Major is 9, in line with the v9 namespaces of the contract types.
        Assert.Equal(9, s.GetVersion().Major)
    End Sub

    <Fact>
    Public Sub GetPermissionsUsesDatesOnlyWhenSpecified()
        ' Books a permission valid from 10 May 2032.
        Book(New Date(2032, 5, 10), "dates-1")
        Dim id As Identification = Card("dates-1")
        ' From and to 10 May with both flags True finds it. From 1 June finds nothing. The same 1
        ' June with its flag False is ignored and finds it again. To 9 May finds nothing.
        Assert.Single(s.GetPermissions(id, New Date(2032, 5, 10), True, New Date(2032, 5, 10), True, False))
        Assert.Empty(s.GetPermissions(id, New Date(2032, 6, 1), True, Date.MinValue, False, False))
        Assert.Single(s.GetPermissions(id, New Date(2032, 6, 1), False, Date.MinValue, False, False))
        Assert.Empty(s.GetPermissions(id, Date.MinValue, False, New Date(2032, 5, 9), True, False))
    End Sub

    <Fact>
    Public Sub GetPermissionsOnlyValidOnesLeavesBlockedOut()
        Dim serial As String = Book(Date.Today, "valid-1").TicketItems(0).PermissionSerialNumber
        ' Blocks without a reason, so the permission is blocked but BlockingReasonSpecified reads
        ' back False.
        s.BlockPermissions({New BlockPermissionCallItem With {.PermissionSerialNumber = serial}})
        Assert.False(s.GetPermission(serial).BlockingReasonSpecified)
        Assert.Single(s.GetPermissions(Card("valid-1"), Date.MinValue, False, Date.MinValue, False, False))
        ' The last argument True asks for valid permissions only, which leaves the blocked one
        ' out.
        Assert.Empty(s.GetPermissions(Card("valid-1"), Date.MinValue, False, Date.MinValue, False, True))
    End Sub

    <Fact>
    Public Sub UnknownSerialNumberIsAFault()
        ' A single lookup of an unknown serial raises a SOAP fault, whereas the batch calls report
        ' unknown serials as per-item errors.
        Assert.Throws(Of SoapException)(Function() s.GetPermission("404"))
    End Sub

    <Fact>
    Public Sub OtherContractorIsRefused()
        ' Contractor "0815" is refused even for a query with no filters.
        Assert.Throws(Of SoapException)(Function() standIn.Client("0815").GetPermissions(Nothing, Date.MinValue, False, Date.MinValue, False, False))
    End Sub

    <Fact>
    Public Sub AsyncCallsRaiseCompleted()
        Dim serial As String = Book(Date.Today, "async-1").TicketItems(0).PermissionSerialNumber
        Dim done As New Threading.ManualResetEventSlim()
        Dim result As Permission = Nothing
        ' The handler is attached before the async call starts, so the completion cannot be
        ' missed.
        AddHandler s.GetPermissionCompleted, Sub(sender, e)
                                                 result = e.Result
                                                 done.Set()
                                             End Sub
        s.GetPermissionAsync(serial)
        ' Wait returns False after 30 seconds, so the test fails rather than hanging.
        Assert.True(done.Wait(30000))
        Assert.Equal(serial, result.SerialNumber)
    End Sub
End Class
