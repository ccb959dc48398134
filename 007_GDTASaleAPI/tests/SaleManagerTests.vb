' The sale jobs through ACHandShake.SaleManager and GHandShake against the HS2 stand-in on 127.0.0.1.
Public Class SaleManagerTests
    Implements IDisposable

    Private ReadOnly Srv As New HS2Server.Server(HS2Server.Server.FreePort())
    Private ReadOnly Comm As AccessControlCommunicationView
    Private ReadOnly Sale As IDTASale = New ACHandShake.SaleManager
    ''' <summary>
    ''' The tests expect Luhn "5" to be accepted for chip 1, serial "2345".
    ''' </summary>
    Private ReadOnly Carrier As New DataCarrierIdView With {.ChipID = 1, .SerialNumber = "2345", .LuhnNumber = "5"}
    ''' <summary>
    ''' Season W24, company 01, desk 3 and serial 57, as Order sells them. BookOrderItem must report
    ''' this id even though Order pads the company code as " 01 ".
    ''' </summary>
    Private Const Upid As String = "W24-01-3-57-1"
    ' Sold four hours ago: its validity day, which starts at DayChange (04:00), holds the present hour even at night.
    Private ReadOnly Sold As Date = Now.AddHours(-4)

    Public Sub New()
        Srv.Start()
        Comm = New AccessControlCommunicationView With {.HS2ServerName = "127.0.0.1", .HS2ServerPort = Srv.Port, .IssuerID = "G7", .ReceiverID = "HS2", .DayChange = #4:00:00 AM#}
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Srv.Stop()
    End Sub

    ''' <summary>A day ticket of season W24 sold at company 01, desk 3, serial 57 ("d", 2 units unless other properties are given).</summary>
    Private Function Order(ByVal start As Date, ParamArray props As String()) As OrderItemView
        ' The three-byte photo lets BookOrderItem_SellsThePermissionThatReadsBack check that a
        ' "photo" field is sent.
        Dim oi As New OrderItemView With {.DatacarrierId = Carrier, .ValidityStartDate = start, .Photo = {1, 2, 3}}
        oi.G7PermissionId.CompanyCode = " 01 "
        oi.G7PermissionId.CashDeskCode = "3"
        oi.G7PermissionId.SerialNumber = 57
        ' Arguments are read as key, value pairs, so an odd count fails at props(i + 1). With no
        ' arguments, the default asks for 2 days.
        If props.Length = 0 Then props = {"HS2-ActiveSeasonCode", "W24", "HS2-EndDate-Type", "HS2-EndDate-Type-Unit", "HS2-EndDate-Unit", "HS2-EndDate-Unit-d", "HS2-EndDate-UnitNumber", "2", "HS2-DAYS", "2"}
        For i As Integer = 0 To props.Length - 1 Step 2
            oi.DTAProperties.Add(New StringPropertyView(props(i), props(i + 1)))
        Next
        Return oi
    End Function

    ''' <summary>
    ''' Asserts that the read succeeds. For an unknown id it can still return Nothing, which
    ''' BookOrderItem_WithoutActiveSeasonCodeSendsNothing relies on.
    ''' </summary>
    Private Function Read(Optional ByVal id As String = Upid) As PermissionView
        Dim p As PermissionView = Nothing
        Assert.True(Sale.GetPermission(Comm, Carrier, id, p).Value)
        Return p
    End Function

    <Fact>
    Public Sub BookOrderItem_SellsThePermissionThatReadsBack()
        Dim v As ValidationView = Sale.BookOrderItem(Comm, Order(#1/10/2030 10:00:00 AM#))
        Assert.True(v.Value, v.ErrorMessage)
        Assert.Equal("57", v.ValidationId)
        Assert.Equal(Upid, v.PermissionId)
        Assert.Contains("""photo""", v.TraceSend)
        Dim p As PermissionView = Read()
        ' Two "d" units from 10:00 are expected to run from the day change (04:00) of the start
        ' day to one second before the day change two days later.
        Assert.Equal(#1/10/2030 4:00:00 AM#, p.ValidFrom)
        Assert.Equal(#1/12/2030 3:59:59 AM#, p.ValidTo)
        Assert.True(p.IsDays)
        Assert.Equal(2, p.RemainingDays)
        Assert.False(p.IsBlocked)
    End Sub

    ''' <summary>
    ''' Hours keep the start time: 10:00 plus 2 h is 12:00. Weeks, months and years begin at 04:00
    ''' and end one second before 04:00. Unit "n" ends when it starts. Type Fixed ends at
    ''' HS2-EndDate-Value.
    ''' </summary>
    <Theory>
    <InlineData("HS2-EndDate-Unit-h", "2030-01-10T10:00:00", "2030-01-10T12:00:00")>
    <InlineData("HS2-EndDate-Unit-w", "2030-01-10T04:00:00", "2030-01-24T03:59:59")>
    <InlineData("HS2-EndDate-Unit-m", "2030-01-10T04:00:00", "2030-03-10T03:59:59")>
    <InlineData("HS2-EndDate-Unit-y", "2030-01-10T04:00:00", "2032-01-10T03:59:59")>
    <InlineData("HS2-EndDate-Unit-n", "2030-01-10T10:00:00", "2030-01-10T10:00:00")>
    <InlineData("HS2-EndDate-Type-Fixed", "2030-01-10T10:00:00", "2030-02-01T23:00:00")>
    Public Sub BookOrderItem_ValidityWindowOfEachEndDateKind(ByVal kind As String, ByVal from As String, ByVal [to] As String)
        Dim oi As OrderItemView = If(kind = "HS2-EndDate-Type-Fixed",
            Order(#1/10/2030 10:00:00 AM#, "HS2-EndDate-Type", kind, "HS2-EndDate-Value", "2030-02-01T23:00:00", "HS2-ActiveSeasonCode", "W24", "HS2-Product", "P"),
            Order(#1/10/2030 10:00:00 AM#, "HS2-EndDate-Type", "HS2-EndDate-Type-Unit", "HS2-EndDate-Unit", kind, "HS2-EndDate-UnitNumber", "2", "HS2-ActiveSeasonCode", "W24", "HS2-Product", "P"))
        Assert.True(Sale.BookOrderItem(Comm, oi).Value)
        Dim p As PermissionView = Read()
        Assert.Equal(Date.Parse(from), p.ValidFrom)
        Assert.Equal(Date.Parse([to]), p.ValidTo)
    End Sub

    <Fact>
    Public Sub BookOrderItem_DepositTicketStartsNowAndEndsAtTheDepositDate()
        Dim oi As OrderItemView = Order(#1/10/2030 10:00:00 AM#, "HS2-EndDate-Deposit-Value", "2031-05-01T12:00:00", "HS2-ActiveSeasonCode", "W24", "HS2-Product", "P")
        oi.DepositTicket = True
        Assert.True(Sale.BookOrderItem(Comm, oi).Value)
        Dim p As PermissionView = Read()
        ' A deposit ticket ignores ValidityStartDate and is expected to start within a minute of
        ' now.
        Assert.True(Math.Abs((p.ValidFrom - Now).TotalMinutes) < 1)
        Assert.Equal(#5/1/2031 12:00:00 PM#, p.ValidTo)
    End Sub

    <Fact>
    Public Sub BookOrderItem_RefusesACarrierFailingTheLuhnCheck()
        Dim oi As OrderItemView = Order(Sold)
        oi.DatacarrierId = New DataCarrierIdView With {.ChipID = 1, .SerialNumber = "2345", .LuhnNumber = "4"}
        Dim v As ValidationView = Sale.BookOrderItem(Comm, oi)
        Assert.False(v.Value)
        Assert.Equal(3, v.ErrorCode)
        ' A null TraceSend shows that the Luhn check refuses the carrier before anything is sent
        ' to the server.
        Assert.Null(v.TraceSend)
    End Sub

    <Fact>
    Public Sub BookOrderItem_WithoutActiveSeasonCodeSendsNothing()
        Dim v As ValidationView = Sale.BookOrderItem(Comm, Order(Now, "HS2-EndDate-Type", "HS2-EndDate-Type-Unit", "HS2-EndDate-Unit", "HS2-EndDate-Unit-d", "HS2-EndDate-UnitNumber", "1"))
        Assert.False(v.Value)
        Assert.Equal(1, v.ErrorCode)
        Assert.Equal("Encoding property : HS2-ActiveSeasonCode not found", v.ErrorMessage)
        ' The failed sale must leave nothing behind, so the read succeeds but finds no permission.
        Assert.Null(Read())
    End Sub

    <Fact>
    Public Sub CancelOrderItem_BlocksTheSoldPermission()
        Sale.BookOrderItem(Comm, Order(Sold))
        ' Cancelling is expected to send reason "canceled" and leave the permission blocked rather
        ' than removed.
        Dim v As ValidationView = Sale.CancelOrderItem(Comm, Order(Sold))
        Assert.True(v.Value, v.ErrorMessage)
        Assert.Contains("""reason"":""canceled""", v.TraceSend)
        Assert.True(Read().IsBlocked)
    End Sub

    <Fact>
    Public Sub ValidateCancelOrderItem_RefusesOnceThePermissionWasUsed()
        Sale.BookOrderItem(Comm, Order(Sold))
        Assert.True(Sale.ValidateCancelOrderItem(Comm, Order(Sold)).Value)
        ' "1-2345" is the carrier's chip and serial. One ride makes the permission used, and a
        ' used permission must no longer pass the cancel check.
        Srv.Ride("1-2345", Upid, "Gate 1", "Summit", 1)
        Assert.False(Sale.ValidateCancelOrderItem(Comm, Order(Sold)).Value)
    End Sub

    <Fact>
    Public Sub CancelCheckAndReadReportAServerThatIsDown()
        Sale.BookOrderItem(Comm, Order(Sold))
        ' With the server stopped, the cancel check is expected to return the handshake error text
        ' and the read is expected to return ErrorCode -1.
        Srv.Stop()
        Dim v As ValidationView = Sale.ValidateCancelOrderItem(Comm, Order(Sold))
        Assert.False(v.Value)
        Assert.StartsWith("Handshake server error: ", v.ErrorMessage)
        ' Nothing goes in place of the permission variable because only the returned
        ' ValidationView is checked.
        v = Sale.GetPermission(Comm, Carrier, Upid, Nothing)
        Assert.False(v.Value)
        Assert.Equal(-1, v.ErrorCode)
    End Sub

    <Fact>
    Public Sub BlockAndUnblockPermission()
        Sale.BookOrderItem(Comm, Order(Sold))
        Assert.True(Sale.BlockPermission(Comm, Carrier, Upid, Now.AddMinutes(-1), Now, "lost").Value)
        Assert.True(Read().IsBlocked)
        Assert.True(Sale.UnblockPermission(Comm, Carrier, Upid).Value)
        Assert.False(Read().IsBlocked)
    End Sub

    <Fact>
    Public Sub BlockAndUnblockDataCarrier()
        Sale.BookOrderItem(Comm, Order(Sold))
        Assert.True(Sale.BlockDataCarrier(Comm, Carrier, Now.AddMinutes(-1), Now, "stolen").Value)
        Assert.True(Read().IsBlocked)
        Assert.True(Sale.UnblockDataCarrier(Comm, Carrier).Value)
        Assert.False(Read().IsBlocked)
    End Sub

    <Fact>
    Public Sub BlockPermission_ServerErrorIsReturned()
        Sale.BookOrderItem(Comm, Order(Sold))
        ' An unknown id is expected to pass the server's status 404 and message through unchanged.
        Dim v As ValidationView = Sale.BlockPermission(Comm, Carrier, "W24-01-3-99-1", Now, Now, "lost")
        Assert.False(v.Value)
        Assert.Equal(404, v.ErrorCode)
        Assert.Equal("Unknown permission W24-01-3-99-1", v.ErrorMessage)
    End Sub

    <Fact>
    Public Sub CheckOnlineDTALocations_ReportsWhetherTheServerAnswers()
        ' The first location reports the server's state: online while it runs and offline, with id
        ' "HS2", once it is stopped.
        Assert.True(Sale.CheckOnlineDTALocations(Comm)(0).Status)
        Srv.Stop()
        Dim l As LocationStatusView = Sale.CheckOnlineDTALocations(Comm)(0)
        Assert.Equal("HS2", l.Id)
        Assert.False(l.Status)
    End Sub

    <Fact>
    Public Sub GetPermissions_ReadsRidesAndOnlyValidOnesDropsEndedAndBlocked()
        Sale.BookOrderItem(Comm, Order(Sold))
        ' Started ten days ago with two days of validity, so it has ended by now.
        Dim ended As OrderItemView = Order(Now.AddDays(-10))
        ended.G7PermissionId.SerialNumber = 58
        Sale.BookOrderItem(Comm, ended)
        Dim blocked As OrderItemView = Order(Sold)
        blocked.G7PermissionId.SerialNumber = 59
        Sale.BookOrderItem(Comm, blocked)
        Sale.BlockPermission(Comm, Carrier, "W24-01-3-59-1", Now.AddMinutes(-1), Now, "lost")
        Srv.Ride("1-2345", Upid, "Gate 1", "Summit", 1)

        Dim col As List(Of PermissionView) = Nothing
        Assert.True(Sale.GetPermissions(Comm, Carrier, Nothing, Nothing, False, col).Value)
        ' Without the only-valid flag, all three sold permissions come back, including the ended
        ' one and the blocked one.
        Assert.Equal(3, col.Count)
        Dim p As PermissionView = col.Find(Function(x) x.UPId = Upid)
        Assert.True(p.PermissionUsed)
        Assert.Equal("Gate 1", p.colTransactions.Single().Gate)
        ' A single ride counts as one used day and as exactly one transaction at "Gate 1".
        Assert.Equal(1, p.UsedDays)

        ' With the flag set, the ended serial 58 and the blocked serial 59 are dropped, leaving
        ' only serial 57.
        Assert.True(Sale.GetPermissions(Comm, Carrier, Nothing, Nothing, True, col).Value)
        Assert.Equal(Upid, col.Single().UPId)
    End Sub
End Class
