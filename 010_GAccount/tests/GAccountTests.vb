''' <summary>
''' The accounting jobs through GGAccount on a temp copy of data/ (GPATH), with the example's company:
''' each test makes its own shift through GSale on its own day and loads it.
''' </summary>
Public Class GAccountTests
    ''' <summary>
    ''' Shared by every test. It matches the ConnectingUser company set in Setup and the 'C1'
    ''' written literally into the SQL below.
    ''' </summary>
    Private Shared ReadOnly Company As New GBasic.GBString("C1")
    ''' <summary>
    ''' Built once by Setup when the class is first used, so all tests share one accounting
    ''' database. Each test therefore uses its own day, ticket number or invoice code so that its
    ''' counts see only its own rows.
    ''' </summary>
    Private Shared ReadOnly GA As GAccount.GGAccount = Setup()

    ''' <summary>
    ''' Copies the data tree to a fresh temporary folder and points GPATH at it. It then registers
    ''' the GMain DSN on the copied mdb, seeds it from demo-data.sql and initialises the accounting
    ''' layer for company C1.
    ''' </summary>
    Private Shared Function Setup() As GAccount.GGAccount
        ' The "N" format gives 32 hex digits without dashes, so each run gets its own folder and
        ' the source data/ is never written.
        Dim Root As String = IO.Path.Combine(IO.Path.GetTempPath(), "g010-" & Guid.NewGuid().ToString("N"))
        Dim Src As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../data"))
        For Each F As String In IO.Directory.GetFiles(Src, "*", IO.SearchOption.AllDirectories)
            ' Keeps the path relative to Src: the +1 skips the separator. For example,
            ' Src\DB\GData.mdb is copied to Root\DB\GData.mdb.
            Dim T As String = IO.Path.Combine(Root, F.Substring(Src.Length + 1))
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(T))
            IO.File.Copy(F, T)
        Next
        ' Set before any DSN or data layer below is initialised, so those layers are set up only
        ' after the copy is in place.
        Environment.SetEnvironmentVariable("GPATH", Root)
        Dim Dsn As New GBasic.GDsn
        Dsn.InitAccess("GMain", Root & "\DB\GData.mdb")
        Dsn.Save()
        Dim GD As GData.GGData = (New GData.GDGlobal).GD
        GD.Init()
        ' The demo rows go in through GMain's connection after GD.Init, which is why Init must
        ' come first.
        GD.MDB.ExecuteQuery(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "demo-data.sql")))
        Dim A As GAccount.GGAccount = (New GAccount.GAGlobal).GA
        ' The connecting user must be set before Init. C1/U1 is also the user that LoadShift opens
        ' its sessions with.
        A.ConnectingUser.CompanyCode.Value = "C1" : A.ConnectingUser.Code.Value = "U1"
        ' A failed assert here throws from the shared initialiser, so every test in the class then
        ' fails.
        Assert.True(A.Init(Company))
        Return A
    End Function

    ''' <summary>
    ''' A shift closed on Day and loaded: a sale of ticket Ticket (of company TicketCompany) to client CL1 (badge, permission and name more-info,
    ''' contract customer K1), its payment and an order, and with NextSaleDay a second such sale on that day;
    ''' with Cancel, one cancel of ticket Ticket instead.
    ''' Signed: the session carries the signature of its sales. Returns the session reference.
    ''' </summary>
    Private Shared Function LoadShift(ByVal Day As Date, ByRef NbSale As Integer, ByRef NbCertified As Integer, Optional ByVal Ticket As Integer = 1001, Optional ByVal Cancel As Boolean = False, Optional ByVal Signed As Boolean = False, Optional ByRef NbCS As Integer = 0, Optional ByVal Supplies As Boolean = False, Optional ByVal NextSaleDay As Date = Nothing, Optional ByVal TicketCompany As String = "C1") As String
        ' A new GSLGlobal on each call. The session is opened for company C1, user U1 and the
        ' M1/D1 codes.
        Dim GSL As GSale.GGSale = (New GSale.GSLGlobal).GSL
        Assert.True(GSL.CreateCurrentSCashState(Company, New GBasic.GBString("U1"), New GBasic.GBString("M1"), New GBasic.GBString("D1")))
        ' The order of Kinds fixes each operation's InternalRef, since i starts at 1: Sale=1,
        ' Payment=2, AddPresale=3, and an optional second Sale=4. The tests rely on 2 for the
        ' payment and 4 for the later sale. A cancel shift holds only reference 1.
        Dim Kinds As New List(Of GSale.GDeclaration.EOperation)(If(Cancel, {GSale.GDeclaration.EOperation.CancelTicket}, {GSale.GDeclaration.EOperation.Sale, GSale.GDeclaration.EOperation.Payment, GSale.GDeclaration.EOperation.AddPresale}))
        ' An omitted Date parameter is the default date, so comparing it with Nothing tells
        ' whether NextSaleDay was given.
        If NextSaleDay <> Nothing Then Kinds.Add(GSale.GDeclaration.EOperation.Sale)
        For i As Integer = 1 To Kinds.Count
            Dim Op As New GSale.GSOperation
            ' Every operation is for 30 with quantity 1 and the same first ticket number. A cancel
            ' shift with the same Ticket can therefore be matched to the earlier sale.
            Op.InternalRef = i : Op.TransactionCode = 1 : Op.Amount.Value = 30 : Op.Quantity = 1 : Op.NumFirstTicket = Ticket
            Op.OperationType = Kinds(i - 1) : Op.PriceGroupCode.Value = "ADULT" : Op.TicketMinUnit = 1
            Op.TicketCompanyCode.Value = TicketCompany : Op.TicketCode.Value = "DAY" : Op.TaxRate.Value = 10 : Op.ContractCustomerCode.Value = "K1"
            ' Cancels carry no client, so client-side rows come from sales only.
            Op.ClientCompanyCode.Value = "C1" : Op.ClientCode.Value = If(Cancel, "", "CL1")
            ' Only the fourth operation (the extra sale) takes NextSaleDay. Each operation's
            ' validity starts and ends on the same date.
            Op.MainCurrencyCode.Value = "EUR" : Op.CurrencyCode.Value = "EUR" : Op.PaymentTypeCode.Value = "CASH" : Op.StartValidityDate.Value = If(i = 4, NextSaleDay, Day) : Op.EndValidityDate.Value = Op.StartValidityDate.Value
            Assert.True(GSL.AddNewUpdateSOperation(Op, 1, True))
            ' Only sales get the three more-info rows; other kinds loop over an empty array. Each
            ' "code:info" entry is split at its colon. A cancel shift therefore stores no
            ' more-info of its own.
            For Each Info As String In If(Kinds(i - 1) = GSale.GDeclaration.EOperation.Sale, {"CTNUM:B_77", "UPID:P1", "NAME:Smith"}, {})
                Dim MI As New GSale.GSSaleMoreInfo
                MI.Code.Value = Info.Split(":"c)(0) : MI.Info.Value = Info.Split(":"c)(1) : MI.Quantity = 1 : MI.NumOrder = 1 : MI.Store.Value = True
                Assert.True(Op.AddNewSSaleMoreInfo(MI, True))
            Next
        Next
        ' Closes the session on Day; the load below only takes closed sessions.
        Assert.True(GSL.StopCashDesk(New GBasic.GBDate(Day), True))
        ' The supplies are written with raw SQL after the close. Values are positional, and @p0
        ' (the company) is bound twice in the first two statements.
        If Supplies Then ' the session's stock block, paper run, card credit and recycled card, beside it in the sale data base
            Using Sale As New GBasic.GMDB
                Dim Co As String = "C1", Ref As String = GSL.SCashState.InternalRef.Value
                ' AndAlso stops at the first insert that fails, and the assert then fails.
                Assert.True(Sale.Init("DB\GSale.mdb") AndAlso Sale.ExecuteParamQuery("INSERT INTO SStock VALUES (@p0,@p1,@p0,'P80',1,1001,1100,100,2,'')", Co, Ref) AndAlso
                    Sale.ExecuteParamQuery("INSERT INTO SPaperManagement VALUES (@p0,@p1,@p0,'P80',1,1001,1100,100)", Co, Ref) AndAlso
                    Sale.ExecuteParamQuery("INSERT INTO SCreditTemposki VALUES (@p0,@p1,4,1,@p2,5001,'KC5001',20)", Co, Ref, Day) AndAlso
                    Sale.ExecuteParamQuery("INSERT INTO SRecycledKeycard VALUES (@p0,@p1,1,'KC4711',@p2)", Co, Ref, Day))
            End Using
        End If
        If Signed Then
            ' The arguments mirror the first sale: reference 1, amount 30 and tax rate 10. The
            ' test passing Signed expects one certified session.
            Dim Sign As New GSale.SignCashState(GSL.SCashState.InternalRef.Value)
            Sign.AddOperation(1, 30, 10)
            GSL.SCashState.Signature = GBasic.HashSign.Sign(Sign.GetDataToSign())
            ' Writes the signature back so that the load below reads it.
            Assert.True(GSL.SCashState.Update(True, True))
        End If
        GSL.DisconnectSCashState()
        ' The collection holds just this session, keyed by its reference.
        Dim States As New GSale.GCollectionGSCashState
        States.Add(GSL.SCashState, GSL.SCashState.InternalRef.Value)
        Dim NbPay, NbOrder As Integer
        ' The result is not asserted yet: when another holder has the sale database, the load is
        ' expected to bring in nothing.
        Dim Loaded As Boolean = GA.LoadSCashStates(States, False, NbCS, NbCertified, NbSale, NbPay, NbOrder)
        ' The lock is taken only as a probe and released at once. The asserts run only when it was
        ' free; otherwise the caller checks NbCS itself.
        If GSL.LockDatabase() Then ' not held by another: the session was loaded
            GSL.UnLockDatabase()
            Assert.True(Loaded)
            Assert.Equal(1, NbCS)
        End If
        ' The reference is returned even when nothing loaded, so the caller can check that the
        ' session is absent.
        Return GSL.SCashState.InternalRef.Value
    End Function

    ''' <summary>
    ''' The query must name its count column N. The row count n is ignored and the first row is
    ''' read.
    ''' </summary>
    Private Shared Function Count(ByVal Sql As String) As Integer
        Dim rs As GBasic.GMDBResultSet = Nothing, n As Integer
        Assert.True(GA.ExecuteQueryWithResult(Sql, rs, n))
        Return CInt(rs("N").Value)
    End Function

    <Fact>
    Public Sub InitCreatesTheAccountingDataBaseFromItsScript()
        ' The DSN name joins "GAccount" with the company code. The version row comes from the
        ' creation script.
        Assert.Equal("GAccountC1", GA.DSN)
        Assert.Equal(1, Count("SELECT COUNT(*) AS N FROM Ixnorel WHERE VersionNumber='1.0'"))
    End Sub

    <Fact>
    Public Sub LoadFindAndUnloadASession()
        Dim NbSale, NbCertified As Integer
        ' VB date literals are month/day, so this is 3 February.
        Dim Ref As String = LoadShift(#2/3/2025#, NbSale, NbCertified)
        Assert.Equal(1, NbSale)
        Assert.Equal(0, NbCertified) ' the shift carries no signature: not certified under the French fiscal rule
        Dim CS As New GAccount.GCashState
        Assert.True(GA.FindCashState(Company, New GBasic.GBString(Ref), CS))
        Dim Pay As New GAccount.GPaymentOperation
        ' Reference 2 is the payment, by the order of Kinds in LoadShift.
        Assert.True(GA.FindPaymentOperation(Company, CS.InternalRef, 2, Pay))
        Assert.Equal(30.0, Pay.Amount.Value)
        Dim L As New GAccount.GCollectionGCashState From {CS}
        Dim Nb As Integer
        ' Unloading removes the session together with its sale rows, as the two checks after it
        ' show.
        Assert.True(GA.UnLoadCashStates(L, Nb))
        Assert.Equal(1, Nb)
        Assert.False(GA.FindCashState(Company, New GBasic.GBString(Ref), New GAccount.GCashState))
        Assert.Equal(0, Count("SELECT COUNT(*) AS N FROM SaleOperation WHERE CashState_InternalRef='" & Ref & "'"))
    End Sub

    <Fact>
    Public Sub ValidateDayTwiceAndAMonthWithAnUnvalidatedDay()
        Dim NbSale, NbCertified As Integer
        LoadShift(#3/4/2025#, NbSale, NbCertified)
        Assert.True(GA.ValidateDay(Company, New GBasic.GBDate(#3/4/2025#)))
        ' The second run still succeeds and leaves exactly three day rows, not six.
        Assert.True(GA.ValidateDay(Company, New GBasic.GBDate(#3/4/2025#))) ' twice: the day's rows are replaced
        Dim rs As GBasic.GMDBResultSet = Nothing, n As Integer
        ' ValidationType 0 selects the day rows. Ordering by RowType makes the first row read the
        ' lowest RowType, whose amount is the single sale of 30.
        Assert.True(GA.ExecuteQueryWithResult("SELECT * FROM ValidationJournal WHERE ValidationType=0 AND StartDate>='2025-03-04' AND StartDate<'2025-03-05' ORDER BY RowType", rs, n))
        Assert.Equal(3, n)
        Assert.Equal(30.0, CDbl(rs("Amount").Value))
        Assert.NotEqual("", CStr(rs("Signature").Value))
        LoadShift(#3/5/2025#, NbSale, NbCertified) ' a day of the month left unvalidated still counts in the month
        ' The month is picked by a date inside it. Its row is dated on the 1st with Amount 60: 30
        ' from the 4th plus 30 from the 5th, which was never validated by day.
        Assert.True(GA.ValidateMonth(Company, New GBasic.GBDate(#3/4/2025#)))
        Assert.Equal(1, Count("SELECT COUNT(*) AS N FROM ValidationJournal WHERE ValidationType=1 AND StartDate>='2025-03-01' AND StartDate<'2025-03-02' AND Amount=60 AND RowType=0"))
    End Sub

    <Fact>
    Public Sub InvoicingThenUndoingLeavesTheFlagsAsTheyWere()
        Dim NbSale, NbCertified As Integer
        Dim Ref As String = LoadShift(#4/5/2025#, NbSale, NbCertified)
        ' Counts invoiced sales of this session only.
        Dim Sql As String = "SELECT COUNT(*) AS N FROM SaleOperation WHERE BInvoice<>0 AND CashState_InternalRef='" & Ref & "'"
        ' Invoice F45 covers 5 to 6 April for contract customer K1, with an empty group code.
        Assert.True(GA.InvoicingSaleOperation(Company, New GBasic.GBString("F45"), New GBasic.GBDate(#4/5/2025#), New GBasic.GBDate(#4/6/2025#), New GBasic.GBString(""), New GBasic.GBString("K1"), "", True))
        Assert.Equal(1, Count(Sql))
        Assert.Equal(1, Count("SELECT COUNT(*) AS N FROM SaleOperationInvoice WHERE Invoice_Code='F45'"))
        ' Undoing clears the flag and removes the link rows, as the two zero counts check.
        Assert.True(GA.UnInvoicingSaleOperation(Company, New GBasic.GBString("F45"), True))
        Assert.Equal(0, Count(Sql))
        Assert.Equal(0, Count("SELECT COUNT(*) AS N FROM SaleOperationInvoice WHERE Invoice_Code='F45'"))
    End Sub

    <Fact>
    Public Sub LoadWritesTheClientDataBaseAndUpdateSaleCancelMatchesTheCancel()
        Dim NbSale, NbCertified As Integer
        ' Ticket 5006 is used by no other test, so the later cancel can match only this sale.
        Dim SaleRef As String = LoadShift(#5/6/2025#, NbSale, NbCertified, 5006)
        Dim GD As GData.GGData = (New GData.GDGlobal).GD
        Dim rs As GBasic.GMDBResultSet = Nothing
        ' Three counts from the client database (GData, not the accounting one) are joined into "1
        ' 1 1", so one assert checks all of them.
        Assert.True(GD.MDB.ExecuteQueryWithResultNoNbr("SELECT (SELECT COUNT(*) FROM ClientSaleOperation WHERE CashState_InternalRef='" & SaleRef & "') AS S, (SELECT COUNT(*) FROM ClientPaymentOperation WHERE CashState_InternalRef='" & SaleRef & "') AS P, (SELECT COUNT(*) FROM BadgeHisto WHERE NumBadge='77' AND Client_Code='CL1') AS B", rs))
        Assert.Equal("1 1 1", rs("S").Value & " " & rs("P").Value & " " & rs("B").Value)
        Dim CancelRef As String = LoadShift(#5/7/2025#, NbSale, NbCertified, 5006, Cancel:=True)
        Dim C As New GData.GCompany
        Assert.True(GD.FindCompany(Company, C))
        ' Unlike the period-bound calls in the next test, this call passes True and no dates, and
        ' still finds the match.
        Assert.True(GA.UpdateSaleCancel(C, True, Nothing, Nothing))
        ' SaleInternalRef=1 is the sale's position in its own shift.
        Assert.Equal(1, Count("SELECT COUNT(*) AS N FROM SaleCancel WHERE CCashState_InternalRef='" & CancelRef & "' AND SCashState_InternalRef='" & SaleRef & "' AND SaleInternalRef=1"))
        ' The cancel shift stored no more-info, so these three rows can only come from the sale.
        Assert.Equal(3, Count("SELECT COUNT(*) AS N FROM SaleMoreInfo WHERE SaleOperation_CashStateRef='" & CancelRef & "'")) ' copied from the sale
    End Sub

    <Fact>
    Public Sub UpdateSaleCancelMatchesOnlyTheSalesOfThePeriodGiven()
        Dim NbSale, NbCertified As Integer
        ' Ticket 5020 keeps these sessions apart from the previous test's.
        Dim SaleRef As String = LoadShift(#5/20/2025#, NbSale, NbCertified, 5020)
        Dim CancelRef As String = LoadShift(#5/21/2025#, NbSale, NbCertified, 5020, Cancel:=True)
        Dim C As New GData.GCompany
        Assert.True((New GData.GDGlobal).GD.FindCompany(Company, C))
        Dim Matched As String = "SELECT COUNT(*) AS N FROM SaleCancel WHERE CCashState_InternalRef='" & CancelRef & "' AND SCashState_InternalRef='" & SaleRef & "'"
        ' A period of 22 to 23 May leaves out the sale session of the 20th.
        Assert.True(GA.UpdateSaleCancel(C, False, New GBasic.GBDate(#5/22/2025#), New GBasic.GBDate(#5/23/2025#)))
        Assert.Equal(0, Count(Matched)) ' the sale's session is outside the period
        ' Now the period covers both sessions, and the same call makes the match.
        Assert.True(GA.UpdateSaleCancel(C, False, New GBasic.GBDate(#5/20/2025#), New GBasic.GBDate(#5/21/2025#)))
        Assert.Equal(1, Count(Matched))
    End Sub

    <Fact>
    Public Sub InvoicingOrdersPaymentsDiscountsAndCommissionsThenUndoing()
        Dim NbSale, NbCertified As Integer
        Dim Ref As String = LoadShift(#6/7/2025#, NbSale, NbCertified)
        Dim D1 As New GBasic.GBDate(#6/7/2025#), D2 As New GBasic.GBDate(#6/8/2025#), G As New GBasic.GBString(""), K As New GBasic.GBString("K1"), F As New GBasic.GBString("F67")
        ' Three counts are packed into decimal digits: hundreds are invoiced orders, tens
        ' discounted sales, units discounted orders. A shift holds one sale and one order, so 111
        ' means all three are set.
        Dim Flags As String = "SELECT (SELECT COUNT(*) FROM OrderOperation WHERE BInvoice<>0 AND CashState_InternalRef='" & Ref & "')*100 + (SELECT COUNT(*) FROM SaleOperation WHERE BDiscount<>0 AND CashState_InternalRef='" & Ref & "')*10 + (SELECT COUNT(*) FROM OrderOperation WHERE BDiscount<>0 AND CashState_InternalRef='" & Ref & "') AS N"
        ' Order and payment invoicing take the period D1 to D2; the discount calls take only D2.
        Assert.True(GA.InvoicingOrderOperation(Company, F, D1, D2, G, K, "", True))
        Assert.True(GA.InvoicingPaymentOperation(Company, F, D1, D2, K, True))
        Assert.True(GA.InvoicingDiscountSaleOperation(Company, F, D2, G, K, "", True))
        Assert.True(GA.InvoicingDiscountOrderOperation(Company, F, D2, G, K, "", True))
        Assert.Equal(111, Count(Flags))
        ' The payment is linked to F67, though Flags does not track it and it is not undone below.
        Assert.Equal(1, Count("SELECT COUNT(*) AS N FROM PaymentOperationInvoice WHERE Invoice_Code='F67' AND PaymentOperation_CashStateRef='" & Ref & "'"))
        Assert.True(GA.UnInvoicingOrderOperation(Company, F, True))
        Assert.True(GA.UnInvoicingDiscountSaleOperation(Company, F, True))
        Assert.True(GA.UnInvoicingDiscountOrderOperation(Company, F, True))
        ' All three flags are cleared again.
        Assert.Equal(0, Count(Flags))
        Assert.True(GA.InvoicingCommissionSaleOperation(Company, New GBasic.GBString("C67"), D2, G, K, "", True))
        Assert.True(GA.InvoicingCommissionOrderOperation(Company, New GBasic.GBString("C67"), D2, G, K, "", True))
        ' 11 shows that the commission calls set BDiscount on the sale and the order, but not
        ' BInvoice.
        Assert.Equal(11, Count(Flags))
        ' Clears the order's flag and moves the order to K9, so only the next call can set it
        ' again.
        Assert.True(GA.ExecuteQuery("UPDATE OrderOperation SET BDiscount=0, ContractCustomerCode='K9' WHERE CashState_InternalRef='" & Ref & "'"))
        Assert.False(GA.InvoicingCommissionOrderOperation(Company, New GBasic.GBString("C68"), D2, G, New GBasic.GBString("K9"), "", True)) ' K9: no contract customer, so no contract
        ' 10: the refused call left the order's flag clear, while the sale's flag stays set.
        Assert.Equal(10, Count(Flags))
    End Sub

    <Fact>
    Public Sub ASaleOfAnotherCompanysTicketTakesThatCompanyForItsPriceGroup()
        Dim NbSale, NbCertified As Integer
        ' The ticket belongs to company C2 while the session is C1's.
        Dim Ref As String = LoadShift(#12/14/2025#, NbSale, NbCertified, TicketCompany:="C2")
        Assert.Equal(1, Count("SELECT COUNT(*) AS N FROM SaleOperation WHERE PriceGroupCompanyCode='C2' AND CashState_InternalRef='" & Ref & "'"))
        Assert.True(GA.ExecuteQuery("DELETE FROM SaleOperation WHERE CashState_InternalRef='" & Ref & "'")) ' kept out of K1's invoicing filters
    End Sub

    <Fact>
    Public Sub ASaleFoundAndUpdatedKeepsItsDiscountFlag()
        Dim NbSale, NbCertified As Integer
        Dim Ref As String = LoadShift(#1/20/2025#, NbSale, NbCertified)
        ' Discount invoicing as of 21 January sets BDiscount on the sale of the 20th.
        Assert.True(GA.InvoicingDiscountSaleOperation(Company, New GBasic.GBString("D120"), New GBasic.GBDate(#1/21/2025#), New GBasic.GBString(""), New GBasic.GBString("K1"), "", True))
        Dim Sale As New GAccount.GSaleOperation
        ' Find then Update writes the whole sale back. The count after it shows that the flag
        ' survives the round trip.
        Assert.True(GA.FindSaleOperation(Company, New GBasic.GBString(Ref), 1, Sale) AndAlso Sale.Update(True))
        Assert.Equal(1, Count("SELECT COUNT(*) AS N FROM SaleOperation WHERE BDiscount<>0 AND InternalRef=1 AND CashState_InternalRef='" & Ref & "'"))
    End Sub

    <Fact>
    Public Sub InvoicingFiltersMoreInfoAndErasingPersonalData()
        Dim NbSale, NbCertified As Integer
        Dim Ref As String = LoadShift(#7/8/2025#, NbSale, NbCertified)
        Dim Filter As New GAccount.GInvoicingFilter
        Assert.True(GA.FindFirstInvoicingFilter(New GBasic.GBString("K1"), New GBasic.GBString("ADULT"), Filter))
        ' The filter values come from the sale's more-info: serial B_77 from CTNUM and permission
        ' P1 from UPID.
        Assert.Equal("DAY B_77 P1", Filter.TicketCode.Value & " " & Filter.SerialNumber.Value & " " & Filter.PermissionId.Value)
        ' No second filter exists for K1 and ADULT.
        Assert.False(GA.FindNextInvoicingFilter(Filter))
        Dim Pay As New GAccount.GPaymentOperation, Remark As New GBasic.GBString("REMARK")
        ' Reference 2 is the payment.
        Assert.True(GA.FindPaymentOperation(Company, New GBasic.GBString(Ref), 2, Pay))
        Dim Infos As String = "SELECT COUNT(*) AS N FROM PaymentMoreInfo WHERE PaymentOperation_CashStateRef='" & Ref & "'"
        ' Links a REMARK more-info with text to that payment; UnLink removes it by company and
        ' code.
        Assert.True(GA.LinkPaymentMoreInfo(Pay, Company, Remark, 1, New GBasic.GBString("room 12"), True))
        Assert.Equal(1, Count(Infos))
        Assert.True(GA.UnLinkPaymentMoreInfo(Pay, Company, Remark, True))
        Assert.Equal(0, Count(Infos))
        Dim Name As New GData.GMoreInfo
        Name.CompanyCode.Value = "C1" : Name.Code.Value = "NAME"
        ' Replaces the stored NAME value in place on every matching row. The count checks this
        ' session's row carries the new value.
        Assert.True(GA.UpdateMoreInfo(Name, New GBasic.GBString("Smith"), New GBasic.GBString("Smyth"), True))
        Assert.Equal(1, Count("SELECT COUNT(*) AS N FROM SaleMoreInfo WHERE MoreInfoCode='NAME' AND SaleOperation_CashStateRef='" & Ref & "' AND Info='Smyth'"))
    End Sub

    <Fact>
    Public Sub ErasingPersonalDataMasksTheSalesOfItsDaysOnly()
        Dim NbSale, NbCertified As Integer
        ' The session is on the 14th, but its second sale (reference 4) is valid on the 16th.
        Dim Ref As String = LoadShift(#7/14/2025#, NbSale, NbCertified, NextSaleDay:=#7/16/2025#) ' more-info of two days, written in one go
        ' Erases NAME for the period 14 to 15 July; the masked text is XXXX.
        Assert.True(GA.DeletePersonalMoreInfo("C1", "NAME", New GBasic.GBDate(#7/14/2025#), New GBasic.GBDate(#7/15/2025#)))
        Dim Name As String = "SELECT COUNT(*) AS N FROM SaleMoreInfo WHERE MoreInfoCode='NAME' AND SaleOperation_CashStateRef='" & Ref & "' AND SaleOperation_InternalRef="
        Assert.Equal(1, Count(Name & "1 AND Info='XXXX'"))
        Assert.Equal(1, Count(Name & "4 AND Info='Smith'")) ' the sale of the 16th keeps its name
    End Sub

    <Fact>
    Public Sub ASecondShiftOfADayTakesTheNextPositionAndLoads()
        Dim NbSale, NbCertified As Integer
        Dim First As String = LoadShift(#11/13/2025#, NbSale, NbCertified)
        Dim Second As String = LoadShift(#11/13/2025#, NbSale, NbCertified) ' LoadShift asserts that it loaded
        ' Two sessions on one day get PositionNumber 1 and 2, in load order.
        Assert.Equal(2, Count("SELECT COUNT(*) AS N FROM CashState WHERE (InternalRef='" & First & "' AND PositionNumber=1) OR (InternalRef='" & Second & "' AND PositionNumber=2)"))
    End Sub

    <Fact>
    Public Sub StockTakingListsTheSessionsNotStoredThenMarksThem()
        Dim NbSale, NbCertified As Integer
        Dim Ref As String = LoadShift(#8/9/2025#, NbSale, NbCertified)
        Dim D1 As New GBasic.GBDate(#8/9/2025#), D2 As New GBasic.GBDate(#8/10/2025#), Ticket As New GBasic.GBString("DAY")
        Dim List As GAccount.GCollectionGCashState = Nothing
        ' Lists the sessions of the period not yet stored for ticket DAY and the value 1.
        Assert.True(GA.GetNotStoredCSList(Company, New GAccount.GCashState, Ticket, 1, D1, D2, List))
        Assert.Equal(Ref, Assert.Single(List).InternalRef.Value)
        ' Marking the one listed session as stored takes it off the next listing.
        Assert.True(GA.UpdateIsAlreadyStored(List(0), Ticket, 1, New GBasic.GBBoolean(True), True))
        Assert.True(GA.GetNotStoredCSList(Company, New GAccount.GCashState, Ticket, 1, D1, D2, List))
        Assert.Empty(List)
    End Sub

    <Fact>
    Public Sub ASignatureThatVerifiesIsCertifiedAndALockedSaleDataBaseLoadsNothing()
        Dim NbSale, NbCertified, NbCS As Integer
        LoadShift(#9/10/2025#, NbSale, NbCertified, Signed:=True)
        Assert.Equal(1, NbCertified)
        Dim GSL As GSale.GGSale = (New GSale.GSLGlobal).GSL
        ' Held through another GSLGlobal, so LoadShift's own probe fails and it skips its asserts.
        Assert.True(GSL.LockDatabase()) ' another holder has the sale data base
        Try
            Dim Ref As String = LoadShift(#9/11/2025#, NbSale, NbCertified, NbCS:=NbCS)
            ' Nothing was loaded, so the session is absent from the accounting database.
            Assert.Equal(0, NbCS)
            Assert.False(GA.FindCashState(Company, New GBasic.GBString(Ref), New GAccount.GCashState))
        Finally
            ' Released in Finally so that later tests can load.
            GSL.UnLockDatabase()
        End Try
    End Sub

    <Fact>
    Public Sub AServerDataBaseWithoutItsFileIsNotMadeByGMDB()
        Dim Dsn As New GBasic.GDsn
        ' A SQL Server DSN on the loopback address; Init must fail and leave no data base file
        ' behind.
        Dsn.InitSQLServer("GAccountNone", "127.0.0.1", "GAccountNone")
        Dsn.Save()
        Assert.False(New GBasic.GMDB().Init("GAccountNone"))
        Assert.False(IO.File.Exists(GBasic.GSQLServer.DataBaseFile("GAccountNone")))
    End Sub
    <Fact>
    Public Sub LoadCarriesTheSuppliesAndTheEntityClassesAddLinkFindUpdateDelete()
        Dim NbSale, NbCertified As Integer
        Dim Ref As String = LoadShift(#10/12/2025#, NbSale, NbCertified, Supplies:=True)
        Dim Where As String = " WHERE CashState_InternalRef='" & Ref & "'"
        ' RecycledKeycard names its column SCashState_InternalRef. Substring(7) drops the 7
        ' characters " WHERE ", and "WHERE S" is written before the rest. Four rows are expected,
        ' one per supply table.
        Assert.Equal(4, Count("SELECT (SELECT COUNT(*) FROM Stock" & Where & ")+(SELECT COUNT(*) FROM PaperManagement" & Where & ")+(SELECT COUNT(*) FROM CreditTemposki" & Where & ")+(SELECT COUNT(*) FROM RecycledKeycard WHERE S" & Where.Substring(7) & ") AS N"))
        Dim Key As New GBasic.GBString(Ref)
        Assert.False(New GAccount.GSaleOperation().AddNew(True)) ' no company: Mandatory refuses it
        Dim Sale As New GAccount.GSaleOperation
        Assert.True(GA.FindSaleOperation(Company, Key, 1, Sale))
        ' Reuses the found sale's fields under the new reference 11 to add a copy.
        Sale.InternalRef = 11
        Dim SError As New GSale.GSError
        SError.CompanyCode.Value = "C1" : SError.SCashState_InternalRef.Value = Ref : SError.InternalRef = 11
        ' SError 11 is linked to sale 11, all its links are deleted, then the sale is deleted.
        Assert.True(Sale.AddNew(True) AndAlso Sale.LinkSError(SError, True) AndAlso Sale.DeleteAllLinkSErrors(True) AndAlso Sale.Delete(True))
        Assert.Equal(0, Count("SELECT COUNT(*) AS N FROM SErrors WHERE InternalRef=11"))
        Dim Order As New GAccount.GOrderOperation
        Order.CompanyCode.Value = "C1" : Order.CashState_InternalRef.Value = Ref : Order.InternalRef = 12 : Order.OperationDate.Value = #10/12/2025#
        Dim Code As New GBasic.GBString("NOTE"), Info As New GBasic.GBString("pick up"), Qty As Short = 1, NumOrder As Short = 1
        Assert.True(Order.AddNew(True) AndAlso Order.Update(True) AndAlso Order.LinkOrderMoreInfo(Company, Code, 1, Info, Qty, NumOrder, True))
        Info.Value = ""
        ' Info is cleared first, so the equality below proves that the Find filled it.
        Assert.True(Order.FindFirstLinkOrderMoreInfo(New GBasic.GBString, Code, Info, Qty, NumOrder))
        Assert.Equal("pick up", Info.Value)
        Dim Trans As New GAccount.GTransactionOperation, Found As New GAccount.GTransactionOperation
        Trans.CompanyCode.Value = "C1" : Trans.CashState_InternalRef.Value = Ref : Trans.InternalRef.Value = 13 : Trans.OperationDate.Value = #10/12/2025# : Trans.Amount.Value = 40 : Trans.Difference.Value = 0
        ' A separate instance receives the find, so its Amount comes from the database rather than
        ' from Trans.
        Assert.True(Trans.AddNew(True) AndAlso GA.FindTransactionOperation(Company, Key, Trans.InternalRef, Found) AndAlso Trans.Delete(True))
        Assert.Equal(40.0, Found.Amount.Value)
        Dim Stock As New GAccount.GStock, Paper As New GAccount.GPaperManagement
        Stock.CashState_CompanyCode.Value = "C1" : Stock.CashState_InternalRef.Value = Ref : Paper.CashState_CompanyCode.Value = "C1" : Paper.CashState_InternalRef.Value = Ref
        Assert.True(Stock.AddNew(True) AndAlso Paper.AddNew(True))
        ' Two rows: the one carried by the load with Supplies, plus the one just added.
        Assert.Equal(2, Count("SELECT COUNT(*) AS N FROM Stock" & Where))
    End Sub
End Class
