''' <summary>
''' Does a caller's part for the accounting library: GAGlobal.GA, Init for the company, then the job named on
''' the command line. "load" first makes a shift through the sale library (a session with a sale and its
''' payment, closed under the date), as the ride shift maker does, then loads it into accounting.
''' </summary>
Module Program
    Function Main(ByVal args() As String) As Integer
        If args.Length < 2 Then
            Console.WriteLine("usage: GAccount.Example COMPANY load|find|unload|validate-day|validate-month|validate-season|invoice|uninvoice [DATE] [CUSTOMER INVOICE]")
            Return 2
        End If
        Dim Company As New GBasic.GBString(args(0))
        Dim Job As String = args(1)
        Dim Day As New GBasic.GBDate(If(args.Length > 2, Date.Parse(args(2)), Date.Today))
        Dim GD As GData.GGData = (New GData.GDGlobal).GD
        Dim GA As GAccount.GGAccount = (New GAccount.GAGlobal).GA
        Dim MainDsn As New GBasic.GDsn ' the main data base's ODBC source (INI\GData.ini names GMain)
        MainDsn.InitAccess("GMain", (New GBasic.GBGlobal).GB.GPath & "\DB\GData.mdb")
        MainDsn.Save()
        Dim rs As GBasic.GMDBResultSet = Nothing
        If GD.Init() AndAlso (Not GD.MDB.ExecuteQueryWithResultNoNbr("SELECT Code FROM Company", rs) OrElse rs.EOF) Then
            GD.MDB.ExecuteQuery(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "demo-data.sql")))
        End If
        Dim OK As Boolean = GA.Init(Company)
        Console.WriteLine("Init " & Company.Value & ": " & OK & " (DSN " & GA.DSN & ")")
        If Not OK Then Console.WriteLine(GA.Error.Class & "." & GA.Error.Method & ": " & GA.Error.message.Message & " " & GA.Error.Info) : Return 1
        GA.ConnectingUser.CompanyCode.Value = Company.Value
        GA.ConnectingUser.Code.Value = "U1"
        Select Case Job
            Case "load"
                Dim Amount As Double = If(args.Length > 3, CDbl(args(3)), 42.0)
                Dim GSL As GSale.GGSale = (New GSale.GSLGlobal).GSL
                OK = GSL.CreateCurrentSCashState(Company, New GBasic.GBString("U1"), New GBasic.GBString("M1"), New GBasic.GBString("D1"))
                Dim Sale As New GSale.GSOperation
                Sale.InternalRef = 1 : Sale.TransactionCode = 1
                Sale.OperationType = GSale.GDeclaration.EOperation.Sale
                Sale.TicketCompanyCode.Value = Company.Value : Sale.TicketCode.Value = "DAY" : Sale.TicketMinUnit = 1
                Sale.Quantity = 1 : Sale.Amount.Value = Amount : Sale.TaxRate.Value = 10 : Sale.NumFirstTicket = 1001
                Sale.ContractCustomerCode.Value = "K1" : Sale.MainCurrencyCode.Value = "EUR" : Sale.CurrencyCode.Value = "EUR"
                Sale.StartValidityDate.Value = Day.Value : Sale.EndValidityDate.Value = Day.Value
                OK = OK AndAlso GSL.AddNewUpdateSOperation(Sale, 1, True)
                Dim Payment As New GSale.GSOperation
                Payment.InternalRef = 2 : Payment.TransactionCode = 1
                Payment.OperationType = GSale.GDeclaration.EOperation.Payment
                Payment.Amount.Value = Amount : Payment.PaymentTypeCode.Value = "CASH"
                Payment.MainCurrencyCode.Value = "EUR" : Payment.CurrencyCode.Value = "EUR"
                OK = OK AndAlso GSL.AddNewUpdateSOperation(Payment, 1, True)
                OK = OK AndAlso GSL.StopCashDesk(Day, True)
                GSL.DisconnectSCashState()
                Console.WriteLine("shift " & GSL.SCashState.InternalRef.Value & " closed: " & OK)
                Dim SCashStates As New GSale.GCollectionGSCashState
                SCashStates.Add(GSL.SCashState, GSL.SCashState.InternalRef.Value)
                Dim NbCashState, NbCertified, NbSale, NbPayment, NbOrder As Integer
                OK = GA.LoadSCashStates(SCashStates, False, NbCashState, NbCertified, NbSale, NbPayment, NbOrder)
                Console.WriteLine("LoadSCashStates: " & OK & ", sessions " & NbCashState & ", certified " & NbCertified & ", sales " & NbSale & ", payments " & NbPayment & ", orders " & NbOrder)
            Case "find", "unload"
                Dim CashStates As New GAccount.GCollectionGCashState
                Dim CS As New GAccount.GCashState
                Dim Found As Boolean = GA.FindFirstCashState(Company, Day, CS)
                While Found
                    CashStates.Add(CS)
                    Dim Sale As New GAccount.GSaleOperation
                    Dim Pay As New GAccount.GPaymentOperation
                    Dim HasSale As Boolean = GA.FindSaleOperation(Company, CS.InternalRef, 1, Sale)
                    Dim HasPay As Boolean = GA.FindPaymentOperation(Company, CS.InternalRef, 2, Pay)
                    Console.WriteLine("session " & CS.InternalRef.Value & " user " & CS.UserCode.Value & " status " & CS.Status &
                        If(HasSale, ", sale " & Sale.Amount.Value & " " & Sale.TicketCode.Value, "") & If(HasPay, ", payment " & Pay.Amount.Value & " " & Pay.PaymentTypeCode.Value, ""))
                    CS = New GAccount.GCashState
                    Found = GA.FindNextCashState(Company, Day, CS)
                End While
                Console.WriteLine("sessions on " & Day.Value.ToString("yyyy-MM-dd") & ": " & CashStates.Count)
                If Job = "unload" Then
                    Dim Nb As Integer
                    OK = GA.UnLoadCashStates(CashStates, Nb)
                    Console.WriteLine("UnLoadCashStates: " & OK & ", sessions " & Nb)
                End If
            Case "validate-day", "validate-month", "validate-season"
                If Job = "validate-day" Then OK = GA.ValidateDay(Company, Day)
                If Job = "validate-month" Then OK = GA.ValidateMonth(Company, Day)
                If Job = "validate-season" Then OK = GA.ValidateSeason(Company)
                Console.WriteLine(Job & ": " & OK)
                Dim n As Integer
                GA.ExecuteQueryWithResult("SELECT ValidationType, StartDate, RowType, Label, Amount, Signature FROM ValidationJournal ORDER BY CreationDate, ValidationType, RowType", rs, n)
                While rs IsNot Nothing AndAlso Not rs.EOF
                    Console.WriteLine("journal type " & rs("ValidationType").Value & " from " & rs("StartDate").Value & " row " & rs("RowType").Value & " " & rs("Label").Value & " " & rs("Amount").Value & " signed " & Left(CStr(rs("Signature").Value), 12) & "...")
                    rs.MoveNext()
                End While
            Case "invoice", "uninvoice"
                Dim Customer As New GBasic.GBString(If(args.Length > 3, args(3), "K1"))
                Dim Invoice As New GBasic.GBString(If(args.Length > 4, args(4), "F1"))
                If Job = "invoice" Then
                    OK = GA.InvoicingSaleOperation(Company, Invoice, Day, New GBasic.GBDate(Day.Value.AddDays(1)), New GBasic.GBString(""), Customer, "", True)
                Else
                    OK = GA.UnInvoicingSaleOperation(Company, Invoice, True)
                End If
                Console.WriteLine(Job & " " & Invoice.Value & ": " & OK)
                Dim n As Integer
                GA.ExecuteQueryWithResult("SELECT COUNT(*) AS N FROM SaleOperation WHERE BInvoice<>0", rs, n)
                Console.WriteLine("invoiced sales: " & rs("N").Value)
            Case Else
                Console.WriteLine("unknown job " & Job)
                Return 2
        End Select
        If Not OK Then Console.WriteLine("error: " & GA.Error.Class & "." & GA.Error.Method & ": " & GA.Error.message.Message & " " & GA.Error.Info)
        GA.DisconnectDB()
        Return If(OK, 0, 1)
    End Function
End Module
