''' <summary>
''' The accounting jobs through GGAccount on a temp copy of data/ (GPATH), with the example's company:
''' each test makes its own shift through GSale on its own day and loads it.
''' </summary>
Public Class GAccountTests
    Private Shared ReadOnly Company As New GBasic.GBString("C1")
    Private Shared ReadOnly GA As GAccount.GGAccount = Setup()

    Private Shared Function Setup() As GAccount.GGAccount
        Dim Root As String = IO.Path.Combine(IO.Path.GetTempPath(), "g010-" & Guid.NewGuid().ToString("N"))
        Dim Src As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../data"))
        For Each F As String In IO.Directory.GetFiles(Src, "*", IO.SearchOption.AllDirectories)
            Dim T As String = IO.Path.Combine(Root, F.Substring(Src.Length + 1))
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(T))
            IO.File.Copy(F, T)
        Next
        Environment.SetEnvironmentVariable("GPATH", Root)
        Dim Dsn As New GBasic.GDsn
        Dsn.InitAccess("GMain", Root & "\DB\GData.mdb")
        Dsn.Save()
        Dim GD As GData.GGData = (New GData.GDGlobal).GD
        GD.Init()
        GD.MDB.ExecuteQuery(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "demo-data.sql")))
        Dim A As GAccount.GGAccount = (New GAccount.GAGlobal).GA
        A.ConnectingUser.CompanyCode.Value = "C1" : A.ConnectingUser.Code.Value = "U1"
        Assert.True(A.Init(Company))
        Return A
    End Function

    ''' <summary>A shift of one sale (contract customer K1) and its payment, closed on Day and loaded.</summary>
    Private Shared Function LoadShift(ByVal Day As Date, ByRef NbSale As Integer, ByRef NbCertified As Integer) As String
        Dim GSL As GSale.GGSale = (New GSale.GSLGlobal).GSL
        Assert.True(GSL.CreateCurrentSCashState(Company, New GBasic.GBString("U1"), New GBasic.GBString("M1"), New GBasic.GBString("D1")))
        For i As Integer = 1 To 2
            Dim Op As New GSale.GSOperation
            Op.InternalRef = i : Op.TransactionCode = 1 : Op.Amount.Value = 30 : Op.Quantity = 1
            Op.OperationType = If(i = 1, GSale.GDeclaration.EOperation.Sale, GSale.GDeclaration.EOperation.Payment)
            Op.TicketCompanyCode.Value = "C1" : Op.TicketCode.Value = "DAY" : Op.TaxRate.Value = 10 : Op.ContractCustomerCode.Value = "K1"
            Op.MainCurrencyCode.Value = "EUR" : Op.CurrencyCode.Value = "EUR" : Op.PaymentTypeCode.Value = "CASH" : Op.StartValidityDate.Value = Day : Op.EndValidityDate.Value = Day
            Assert.True(GSL.AddNewUpdateSOperation(Op, 1, True))
        Next
        Assert.True(GSL.StopCashDesk(New GBasic.GBDate(Day), True))
        GSL.DisconnectSCashState()
        Dim States As New GSale.GCollectionGSCashState
        States.Add(GSL.SCashState, GSL.SCashState.InternalRef.Value)
        Dim NbCS, NbPay, NbOrder As Integer
        Assert.True(GA.LoadSCashStates(States, False, NbCS, NbCertified, NbSale, NbPay, NbOrder))
        Assert.Equal(1, NbCS)
        Return GSL.SCashState.InternalRef.Value
    End Function

    Private Shared Function Count(ByVal Sql As String) As Integer
        Dim rs As GBasic.GMDBResultSet = Nothing, n As Integer
        Assert.True(GA.ExecuteQueryWithResult(Sql, rs, n))
        Return CInt(rs("N").Value)
    End Function

    <Fact>
    Public Sub InitCreatesTheAccountingDataBaseFromItsScript()
        Assert.Equal("GAccountC1", GA.DSN)
        Assert.Equal(1, Count("SELECT COUNT(*) AS N FROM Ixnorel WHERE VersionNumber='1.0'"))
    End Sub

    <Fact>
    Public Sub LoadFindAndUnloadASession()
        Dim NbSale, NbCertified As Integer
        Dim Ref As String = LoadShift(#2/3/2025#, NbSale, NbCertified)
        Assert.Equal(1, NbSale)
        Assert.Equal(0, NbCertified) ' the shift carries no signature: not certified under the French fiscal rule
        Dim CS As New GAccount.GCashState
        Assert.True(GA.FindCashState(Company, New GBasic.GBString(Ref), CS))
        Dim Pay As New GAccount.GPaymentOperation
        Assert.True(GA.FindPaymentOperation(Company, CS.InternalRef, 2, Pay))
        Assert.Equal(30.0, Pay.Amount.Value)
        Dim L As New GAccount.GCollectionGCashState From {CS}
        Dim Nb As Integer
        Assert.True(GA.UnLoadCashStates(L, Nb))
        Assert.Equal(1, Nb)
        Assert.False(GA.FindCashState(Company, New GBasic.GBString(Ref), New GAccount.GCashState))
        Assert.Equal(0, Count("SELECT COUNT(*) AS N FROM SaleOperation WHERE CashState_InternalRef='" & Ref & "'"))
    End Sub

    <Fact>
    Public Sub ValidateDayWritesSignedRowsAndMonthSumsThem()
        Dim NbSale, NbCertified As Integer
        LoadShift(#3/4/2025#, NbSale, NbCertified)
        Assert.True(GA.ValidateDay(Company, New GBasic.GBDate(#3/4/2025#)))
        Assert.True(GA.ValidateDay(Company, New GBasic.GBDate(#3/4/2025#))) ' twice: the day's rows are replaced
        Dim rs As GBasic.GMDBResultSet = Nothing, n As Integer
        Assert.True(GA.ExecuteQueryWithResult("SELECT * FROM ValidationJournal WHERE ValidationType=0 AND StartDate>='2025-03-04' AND StartDate<'2025-03-05' ORDER BY RowType", rs, n))
        Assert.Equal(3, n)
        Assert.Equal(30.0, CDbl(rs("Amount").Value))
        Assert.NotEqual("", CStr(rs("Signature").Value))
        Assert.True(GA.ValidateMonth(Company, New GBasic.GBDate(#3/4/2025#)))
        Assert.True(Count("SELECT COUNT(*) AS N FROM ValidationJournal WHERE ValidationType=1 AND Amount=30 AND RowType=0") >= 1)
    End Sub

    <Fact>
    Public Sub InvoicingThenUndoingLeavesTheFlagsAsTheyWere()
        Dim NbSale, NbCertified As Integer
        Dim Ref As String = LoadShift(#4/5/2025#, NbSale, NbCertified)
        Dim Sql As String = "SELECT COUNT(*) AS N FROM SaleOperation WHERE BInvoice<>0 AND CashState_InternalRef='" & Ref & "'"
        Assert.True(GA.InvoicingSaleOperation(Company, New GBasic.GBString("F45"), New GBasic.GBDate(#4/5/2025#), New GBasic.GBDate(#4/6/2025#), New GBasic.GBString(""), New GBasic.GBString("K1"), "", True))
        Assert.Equal(1, Count(Sql))
        Assert.Equal(1, Count("SELECT COUNT(*) AS N FROM SaleOperationInvoice WHERE Invoice_Code='F45'"))
        Assert.True(GA.UnInvoicingSaleOperation(Company, New GBasic.GBString("F45"), True))
        Assert.Equal(0, Count(Sql))
        Assert.Equal(0, Count("SELECT COUNT(*) AS N FROM SaleOperationInvoice WHERE Invoice_Code='F45'"))
    End Sub

    <Fact>
    Public Sub AServerDataBaseWithoutItsFileIsNotMadeByGMDB()
        Dim Dsn As New GBasic.GDsn
        Dsn.InitSQLServer("GAccountNone", "127.0.0.1", "GAccountNone")
        Dsn.Save()
        Assert.False(New GBasic.GMDB().Init("GAccountNone"))
        Assert.False(IO.File.Exists(GBasic.GSQLServer.DataBaseFile("GAccountNone")))
    End Sub
End Class
