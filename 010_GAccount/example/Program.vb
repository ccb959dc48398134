''' <summary>
''' Does a caller's part for the accounting library: GAGlobal.GA, Init for the company, then the job named on
''' the command line. "load" first makes a shift through the sale library (a session with a sale and its
''' payment, closed under the date), as the ride shift maker does, then loads it into accounting.
''' </summary>
Module Program
    ''' <summary>
    ''' Picks the job from args(1) after the shared setup. Exit codes: 2 for bad usage, an unknown
    ''' job or an unsupported undo; 1 when Init or the job fails; 0 otherwise. Arguments are
    ''' company, job, an optional date, then values that only some jobs read.
    ''' </summary>
    Function Main(ByVal args() As String) As Integer
        ' With fewer than two arguments, nothing is opened and the usage line is the only output.
        If args.Length < 2 Then
            Console.WriteLine("usage: GAccount.Example COMPANY load|cancel|find|unload|validate-day|validate-month|validate-season|invoice|uninvoice|filters|moreinfo|erase|stock|entity [DATE] [CUSTOMER INVOICE KIND]")
            Return 2
        End If
        Dim Company As New GBasic.GBString(args(0))
        Dim Job As String = args(1)
        ' Day is today unless a third argument is given. Date.Parse throws on text it cannot read,
        ' so a bad date ends the run with an exception, not a return code.
        Dim Day As New GBasic.GBDate(If(args.Length > 2, Date.Parse(args(2)), Date.Today))
        Dim GD As GData.GGData = (New GData.GDGlobal).GD
        Dim GA As GAccount.GGAccount = (New GAccount.GAGlobal).GA
        ' The main source is configured and saved before GD.Init runs. It points at DB\GData.mdb
        ' under the GB.GPath folder.
        Dim MainDsn As New GBasic.GDsn ' the main data base's ODBC source (INI\GData.ini names GMain)
        MainDsn.InitAccess("GMain", (New GBasic.GBGlobal).GB.GPath & "\DB\GData.mdb")
        MainDsn.Save()
        Dim rs As GBasic.GMDBResultSet = Nothing
        ' The demo script runs only when GD.Init succeeds and the Company table either cannot be
        ' queried or is empty. OrElse keeps rs.EOF from being read after a failed query. A failed
        ' GD.Init skips the script and the run goes on to GA.Init.
        If GD.Init() AndAlso (Not GD.MDB.ExecuteQueryWithResultNoNbr("SELECT Code FROM Company", rs) OrElse rs.EOF) Then
            GD.MDB.ExecuteQuery(IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "demo-data.sql")))
        End If
        ' Every later GA call relies on this Init. On failure the error's class, method, message
        ' and info are printed and 1 is returned.
        Dim OK As Boolean = GA.Init(Company)
        Console.WriteLine("Init " & Company.Value & ": " & OK & " (DSN " & GA.DSN & ")")
        If Not OK Then Console.WriteLine(GA.Error.Class & "." & GA.Error.Method & ": " & GA.Error.message.Message & " " & GA.Error.Info) : Return 1
        ' The connecting user is set after Init. U1 is the same user code the sale session below
        ' is created under.
        GA.ConnectingUser.CompanyCode.Value = Company.Value
        GA.ConnectingUser.Code.Value = "U1"
        Select Case Job
            Case "load", "cancel"
                ' load: a sale of ticket 1001 to client CL1 (badge and permission more-info), its payment and an
                ' order; cancel: a shift that cancels ticket 1001, loaded, then matched by UpdateSaleCancel.
                Dim Amount As Double = If(args.Length > 3, CDbl(args(3)), 42.0)
                Dim GSL As GSale.GGSale = (New GSale.GSLGlobal).GSL
                ' OK is chained with AndAlso from here on, so a failed session creation skips
                ' every later add, the close and the supplies.
                OK = GSL.CreateCurrentSCashState(Company, New GBasic.GBString("U1"), New GBasic.GBString("M1"), New GBasic.GBString("D1"))
                ' Load writes three operations (sale, payment, presale order) and cancel writes
                ' one ticket cancellation. Index i+1 becomes the InternalRef, so in load the sale
                ' is 1 and the payment 2. The find and moreinfo jobs later look up exactly those
                ' numbers.
                Dim Kinds() As GSale.GDeclaration.EOperation = If(Job = "load", {GSale.GDeclaration.EOperation.Sale, GSale.GDeclaration.EOperation.Payment, GSale.GDeclaration.EOperation.AddPresale}, {GSale.GDeclaration.EOperation.CancelTicket})
                For i As Integer = 0 To Kinds.Length - 1
                    Dim Op As New GSale.GSOperation
                    Op.InternalRef = i + 1 : Op.TransactionCode = 1 : Op.OperationType = Kinds(i)
                    Op.TicketCompanyCode.Value = Company.Value : Op.TicketCode.Value = "DAY" : Op.TicketMinUnit = 1 : Op.PriceGroupCode.Value = "ADULT"
                    ' Quantity is 1 for load and -1 for cancel, and Amount is Quantity times the
                    ' amount: 42 for the sale, -42 for the cancellation. Both jobs use first
                    ' ticket 1001, so the cancellation refers to the ticket load sold.
                    Op.Quantity = If(Job = "load", 1, -1) : Op.Amount.Value = Op.Quantity * Amount : Op.TaxRate.Value = 10 : Op.NumFirstTicket = 1001
                    Op.ContractCustomerCode.Value = "K1" : Op.MainCurrencyCode.Value = "EUR" : Op.CurrencyCode.Value = "EUR" : Op.PaymentTypeCode.Value = "CASH"
                    ' Only load carries client CL1; the cancellation has an empty client code.
                    Op.ClientCompanyCode.Value = Company.Value : Op.ClientCode.Value = If(Job = "load", "CL1", "")
                    Op.StartValidityDate.Value = Day.Value : Op.EndValidityDate.Value = Day.Value
                    OK = OK AndAlso GSL.AddNewUpdateSOperation(Op, 1, True)
                    ' More-info items go on the first operation of load only, the sale. Each
                    ' "CODE:value" string is split at the colon into the code and the info text.
                    For Each Info As String In If(i = 0 And Job = "load", {"CTNUM:B_77", "UPID:P1", "NAME:Smith"}, {})
                        Dim MI As New GSale.GSSaleMoreInfo
                        MI.Code.Value = Info.Split(":"c)(0) : MI.Info.Value = Info.Split(":"c)(1) : MI.Quantity = 1 : MI.NumOrder = 1 : MI.Store.Value = True
                        ' The items are attached to Op after Op has already been passed to
                        ' AddNewUpdateSOperation.
                        OK = OK AndAlso Op.AddNewSSaleMoreInfo(MI, True)
                    Next
                Next
                ' Stopping the desk under Day closes the shift. In load, supply rows are then
                ' written straight into the sale data base with the closed session's company and
                ' reference.
                OK = OK AndAlso GSL.StopCashDesk(Day, True)
                If Job = "load" Then OK = OK AndAlso AddSupplies(GSL.SCashState, Day)
                ' The session is disconnected before loading. Its SCashState object is still read
                ' afterwards for the reference and the collection.
                GSL.DisconnectSCashState()
                Console.WriteLine("shift " & GSL.SCashState.InternalRef.Value & " closed: " & OK)
                ' LoadSCashStates takes a collection, so the single closed session is added keyed
                ' by its own InternalRef.
                Dim SCashStates As New GSale.GCollectionGSCashState
                SCashStates.Add(GSL.SCashState, GSL.SCashState.InternalRef.Value)
                Dim NbCashState, NbCertified, NbSale, NbPayment, NbOrder As Integer
                ' The five counters are ByRef outputs filled by the library and printed on the
                ' next line.
                OK = GA.LoadSCashStates(SCashStates, False, NbCashState, NbCertified, NbSale, NbPayment, NbOrder)
                Console.WriteLine("LoadSCashStates: " & OK & ", sessions " & NbCashState & ", certified " & NbCertified & ", sales " & NbSale & ", payments " & NbPayment & ", orders " & NbOrder)
                If Job = "load" Then
                    ' Ref is a ready-made WHERE condition on the session reference. For recycled
                    ' key cards it is prefixed with "S", which gives SCashState_InternalRef='…'
                    ' for that table's column.
                    Dim Ref As String = "CashState_InternalRef='" & GSL.SCashState.InternalRef.Value & "'"
                    Console.WriteLine("stock " & CountInfo(GA, "Stock", Ref) & ", paper " & CountInfo(GA, "PaperManagement", Ref) & ", credits " & CountInfo(GA, "CreditTemposki", Ref) & ", recycled key cards " & CountInfo(GA, "RecycledKeycard", "S" & Ref))
                    ' These counts run over whole client tables with no session filter, so they
                    ' grow with every load run.
                    Console.WriteLine("client data base: sales " & CountRows(GD, "ClientSaleOperation") & ", payments " & CountRows(GD, "ClientPaymentOperation") & ", more-info " & CountRows(GD, "ClientSaleMoreInfo") & ", badges " & CountRows(GD, "BadgeHisto"))
                Else
                    Dim C As New GData.GCompany
                    ' The company record is read through GD first. UpdateSaleCancel runs only if
                    ' every earlier step and FindCompany succeeded.
                    OK = OK AndAlso GD.FindCompany(Company, C) AndAlso GA.UpdateSaleCancel(C, True, Nothing, Nothing)
                    Console.WriteLine("UpdateSaleCancel: " & OK)
                    Dim n As Integer
                    ' For each SaleCancel row, the subquery counts the SaleMoreInfo rows whose
                    ' SaleOperation_CashStateRef equals that row's CCashState_InternalRef.
                    GA.ExecuteQueryWithResult("SELECT NumTicket, SaleInternalRef, (SELECT COUNT(*) FROM SaleMoreInfo WHERE SaleOperation_CashStateRef=CCashState_InternalRef) AS N FROM SaleCancel", rs, n)
                    While Not rs.EOF
                        Console.WriteLine("cancel of ticket " & rs("NumTicket").Value & ": sale " & rs("SaleInternalRef").Value & ", more-info copied " & rs("N").Value)
                        rs.MoveNext()
                    End While
                End If
            Case "find", "unload"
                ' Collects every session of the company on Day with FindFirst/FindNext, printing
                ' sale 1 and payment 2 of each when they exist.
                Dim CashStates As New GAccount.GCollectionGCashState
                Dim CS As New GAccount.GCashState
                Dim Found As Boolean = GA.FindFirstCashState(Company, Day, CS)
                While Found
                    CashStates.Add(CS)
                    Dim Sale As New GAccount.GSaleOperation
                    Dim Pay As New GAccount.GPaymentOperation
                    ' Refs 1 and 2 are the sale and payment numbers the load job gives its
                    ' operations.
                    Dim HasSale As Boolean = GA.FindSaleOperation(Company, CS.InternalRef, 1, Sale)
                    Dim HasPay As Boolean = GA.FindPaymentOperation(Company, CS.InternalRef, 2, Pay)
                    Console.WriteLine("session " & CS.InternalRef.Value & " user " & CS.UserCode.Value & " status " & CS.Status &
                        If(HasSale, ", sale " & Sale.Amount.Value & " " & Sale.TicketCode.Value, "") & If(HasPay, ", payment " & Pay.Amount.Value & " " & Pay.PaymentTypeCode.Value, ""))
                    ' A fresh GCashState is needed before each FindNext. The collection holds a
                    ' reference to the previous object, and refilling that same object would
                    ' overwrite the entry already added.
                    CS = New GAccount.GCashState
                    Found = GA.FindNextCashState(Company, Day, CS)
                End While
                Console.WriteLine("sessions on " & Day.Value.ToString("yyyy-MM-dd") & ": " & CashStates.Count)
                If Job = "unload" Then
                    Dim Nb As Integer
                    ' Unload passes every collected session at once; Nb is the library's count of
                    ' sessions it handled.
                    OK = GA.UnLoadCashStates(CashStates, Nb)
                    Console.WriteLine("UnLoadCashStates: " & OK & ", sessions " & Nb)
                End If
            Case "validate-day", "validate-month", "validate-season"
                If Job = "validate-day" Then OK = GA.ValidateDay(Company, Day)
                If Job = "validate-month" Then OK = GA.ValidateMonth(Company, Day)
                ' The season check takes only the company; Day plays no part.
                If Job = "validate-season" Then OK = GA.ValidateSeason(Company)
                Console.WriteLine(Job & ": " & OK)
                Dim n As Integer
                ' Lists the whole journal, not only the rows this run wrote. Left cuts the
                ' signature to its first 12 characters, or keeps it whole if it is shorter.
                GA.ExecuteQueryWithResult("SELECT ValidationType, StartDate, RowType, Label, Amount, Signature FROM ValidationJournal ORDER BY CreationDate, ValidationType, RowType", rs, n)
                ' The loop ends at once when no result set was returned.
                While rs IsNot Nothing AndAlso Not rs.EOF
                    Console.WriteLine("journal type " & rs("ValidationType").Value & " from " & rs("StartDate").Value & " row " & rs("RowType").Value & " " & rs("Label").Value & " " & rs("Amount").Value & " signed " & Left(CStr(rs("Signature").Value), 12) & "...")
                    rs.MoveNext()
                End While
            Case "invoice", "uninvoice"
                ' The kind: sale (default), order, payment, discount-sale, discount-order, commission-sale, commission-order.
                Dim Customer As New GBasic.GBString(If(args.Length > 3, args(3), "K1"))
                ' The customer defaults to K1 and the invoice number to F1.
                Dim Invoice As New GBasic.GBString(If(args.Length > 4, args(4), "F1"))
                Dim Kind As String = If(args.Length > 5, args(5), "sale")
                ' Group is empty. Till is the day after Day, so the dated kinds cover Day up to
                ' the next day.
                Dim Group As New GBasic.GBString(""), Till As New GBasic.GBDate(Day.Value.AddDays(1))
                Dim Undo As Boolean = (Job = "uninvoice")
                ' The payment and commission kinds have no undo call in the library, so uninvoice
                ' with them returns 2 before anything is invoiced.
                If Undo AndAlso (Kind = "payment" OrElse Kind.StartsWith("commission")) Then Console.WriteLine("the library has no undo for " & Kind) : Return 2
                Select Case Kind
                    Case "sale" : OK = If(Undo, GA.UnInvoicingSaleOperation(Company, Invoice, True), GA.InvoicingSaleOperation(Company, Invoice, Day, Till, Group, Customer, "", True))
                    Case "order" : OK = If(Undo, GA.UnInvoicingOrderOperation(Company, Invoice, True), GA.InvoicingOrderOperation(Company, Invoice, Day, Till, Group, Customer, "", True))
                    Case "payment" : OK = GA.InvoicingPaymentOperation(Company, Invoice, Day, Till, Customer, True)
                    ' The discount and commission kinds take only the Till date, with no start
                    ' date.
                    Case "discount-sale" : OK = If(Undo, GA.UnInvoicingDiscountSaleOperation(Company, Invoice, True), GA.InvoicingDiscountSaleOperation(Company, Invoice, Till, Group, Customer, "", True))
                    Case "discount-order" : OK = If(Undo, GA.UnInvoicingDiscountOrderOperation(Company, Invoice, True), GA.InvoicingDiscountOrderOperation(Company, Invoice, Till, Group, Customer, "", True))
                    Case "commission-sale" : OK = GA.InvoicingCommissionSaleOperation(Company, Invoice, Till, Group, Customer, "", True)
                    Case "commission-order" : OK = GA.InvoicingCommissionOrderOperation(Company, Invoice, Till, Group, Customer, "", True)
                End Select
                Console.WriteLine(Job & " " & Kind & " " & Invoice.Value & ": " & OK)
                Dim n As Integer
                ' One row of five counts: the BInvoice and BDiscount flags on sales and orders,
                ' and the rows of PaymentOperationInvoice. Together they show the effect of the
                ' call above.
                GA.ExecuteQueryWithResult("SELECT (SELECT COUNT(*) FROM SaleOperation WHERE BInvoice<>0) AS S, (SELECT COUNT(*) FROM SaleOperation WHERE BDiscount<>0) AS SD, (SELECT COUNT(*) FROM OrderOperation WHERE BInvoice<>0) AS O, (SELECT COUNT(*) FROM OrderOperation WHERE BDiscount<>0) AS OD, (SELECT COUNT(*) FROM PaymentOperationInvoice) AS P", rs, n)
                Console.WriteLine("invoiced sales: " & rs("S").Value & ", discounted sales: " & rs("SD").Value & ", invoiced orders: " & rs("O").Value & ", discounted orders: " & rs("OD").Value & ", invoiced payments: " & rs("P").Value)
            Case "filters"
                Dim Filter As New GAccount.GInvoicingFilter
                ' The customer defaults to K1 and the price group to ADULT. The same Filter object
                ' is passed to FindNext and printed after each call.
                Dim Found As Boolean = GA.FindFirstInvoicingFilter(New GBasic.GBString(If(args.Length > 3, args(3), "K1")), New GBasic.GBString(If(args.Length > 4, args(4), "ADULT")), Filter)
                While Found
                    Console.WriteLine("filter ticket " & Filter.TicketCode.Value & " usage " & Filter.Usage & " price group " & Filter.SalePriceGroup_Code.Value & " serial " & Filter.SerialNumber.Value & " permission " & Filter.PermissionId.Value)
                    Found = GA.FindNextInvoicingFilter(Filter)
                End While
            Case "moreinfo", "erase"
                ' moreinfo: links a remark to the day's payment 2, renames the sale's NAME info, unlinks the remark;
                ' erase: overwrites the NAME info of the day's operations.
                Dim Code As New GBasic.GBString(If(args.Length > 3, args(3), "NAME"))
                If Job = "erase" Then
                    ' Erasing covers Day up to the next day.
                    OK = GA.DeletePersonalMoreInfo(Company.Value, Code.Value, Day, New GBasic.GBDate(Day.Value.AddDays(1)))
                    Console.WriteLine("DeletePersonalMoreInfo: " & OK)
                Else
                    Dim CS As New GAccount.GCashState, Pay As New GAccount.GPaymentOperation
                    ' Uses the day's first session and its payment 2. If no session is found, the
                    ' payment lookup is skipped.
                    OK = GA.FindFirstCashState(Company, Day, CS) AndAlso GA.FindPaymentOperation(Company, CS.InternalRef, 2, Pay)
                    OK = OK AndAlso GA.LinkPaymentMoreInfo(Pay, Company, New GBasic.GBString("REMARK"), 1, New GBasic.GBString("room 12"), True)
                    Console.WriteLine("LinkPaymentMoreInfo: " & OK & ", payment more-info " & CountInfo(GA, "PaymentMoreInfo", "MoreInfoCode='REMARK'"))
                    Dim MoreInfo As New GData.GMoreInfo
                    MoreInfo.CompanyCode.Value = Company.Value : MoreInfo.Code.Value = Code.Value
                    ' MoreInfo carries only company and code. The old and new values come from the
                    ' fifth and sixth arguments, with sample defaults.
                    OK = OK AndAlso GA.UpdateMoreInfo(MoreInfo, New GBasic.GBString(If(args.Length > 4, args(4), "Smith")), New GBasic.GBString(If(args.Length > 5, args(5), "Smyth")), True)
                    Console.WriteLine("UpdateMoreInfo: " & OK)
                    ' The unlink comes after the update, so the two printed counts show the REMARK
                    ' link first present and then removed.
                    OK = OK AndAlso GA.UnLinkPaymentMoreInfo(Pay, Company, New GBasic.GBString("REMARK"), True)
                    Console.WriteLine("UnLinkPaymentMoreInfo: " & OK & ", payment more-info " & CountInfo(GA, "PaymentMoreInfo", "MoreInfoCode='REMARK'"))
                End If
                Dim n As Integer
                ' Single quotes in Code are doubled to keep the SQL literal valid. The listing
                ' covers every session's SaleMoreInfo rows with that code.
                GA.ExecuteQueryWithResult("SELECT Info FROM SaleMoreInfo WHERE MoreInfoCode='" & Code.Value.Replace("'", "''") & "'", rs, n)
                While Not rs.EOF
                    Console.WriteLine("sale more-info " & Code.Value & ": " & rs("Info").Value)
                    rs.MoveNext()
                End While
            Case "stock"
                ' The sessions whose sales of the ticket are not yet counted in stock; each is then marked stored.
                Dim Ticket As New GBasic.GBString(If(args.Length > 3, args(3), "DAY"))
                Dim List As GAccount.GCollectionGCashState = Nothing
                ' A blank GCashState is passed in, the period is Day to the next day, and the
                ' matching sessions come back in List.
                OK = GA.GetNotStoredCSList(Company, New GAccount.GCashState, Ticket, 1, Day, New GBasic.GBDate(Day.Value.AddDays(1)), List)
                Console.WriteLine("GetNotStoredCSList: " & OK & ", sessions " & List.Count)
                For Each CS As GAccount.GCashState In List
                    ' Each session is marked stored. Once OK turns False, the remaining updates
                    ' are skipped, but every session is still printed.
                    OK = OK AndAlso GA.UpdateIsAlreadyStored(CS, Ticket, 1, New GBasic.GBBoolean(True), True)
                    Console.WriteLine("session " & CS.InternalRef.Value & " stored: " & OK)
                Next
            Case "entity"
                ' The entity classes' own calls on the day's first session: a sale, an order and a transaction
                ' added, linked, found, updated and deleted; a stock block and a paper run added.
                Dim CS As New GAccount.GCashState
                ' Every entity below hangs on the InternalRef of the day's first session.
                OK = GA.FindFirstCashState(Company, Day, CS)
                Dim Sale As New GAccount.GSaleOperation
                ' A new sale with no company is added on purpose to show the failure result and
                ' the error's class and method. OK is left untouched.
                Console.WriteLine("sale without company AddNew: " & Sale.AddNew(True) & " (" & GA.Error.Class & "." & GA.Error.Method & ")")
                OK = OK AndAlso GA.FindSaleOperation(Company, CS.InternalRef, 1, Sale) ' sale 1, added again as sale 11
                ' Sale 1 is read in and renumbered 11, so AddNew writes a second row with sale 1's
                ' data and sale 1 itself is left alone.
                Sale.InternalRef = 11
                ' These are ByRef holders. The link find calls below refill MICompany, MICode,
                ' Info, Qty and NumOrder.
                Dim MICompany As New GBasic.GBString(Company.Value), MICode As New GBasic.GBString("NOTE"), Info As New GBasic.GBString("first"), Qty As Short = 1, NumOrder As Short = 1, Ref As Double
                OK = OK AndAlso Sale.AddNew(True) AndAlso Sale.LinkSaleMoreInfo(MICompany, MICode, 1, Info, Qty, NumOrder, True) AndAlso Sale.LinkSaleMoreInfo(MICompany, New GBasic.GBString("SEAT"), 2, New GBasic.GBString("12B"), Qty, NumOrder, True)
                OK = OK AndAlso Sale.LinkSaleSupport(MICompany, New GBasic.GBString("CARD"), MICompany, New GBasic.GBString("P80"), NumOrder, 1, Qty, Qty, True)
                Dim SError As New GSale.GSError
                SError.CompanyCode.Value = Company.Value : SError.SCashState_InternalRef.Value = CS.InternalRef.Value : SError.InternalRef = 11 : SError.ErrorDate.Value = Day.Value : SError.ErrorCode = 7 : SError.Label.Value = "paper out"
                ' The error row shares ref 11 with the copied sale; the printed count later finds
                ' it through InternalRef=11.
                OK = OK AndAlso Sale.LinkSError(SError, True)
                Sale.Amount.Value = 18
                ' The amount change to 18 is saved with Update; the read-back below shows it.
                OK = OK AndAlso Sale.Update(True)
                ' Each find call overwrites MICode and Info with the link it reaches. MICode
                ' therefore no longer holds NOTE after the loop, which is why it is set again
                ' before the order is linked.
                Dim Found As Boolean = Sale.FindFirstLinkSaleMoreInfo(MICompany, MICode, Info, Qty, NumOrder)
                While Found
                    Console.WriteLine("sale 11 more-info " & MICode.Value & ": " & Info.Value)
                    Found = Sale.FindNextLinkSaleMoreInfo(MICompany, MICode, Info, Qty, NumOrder)
                End While
                Found = Sale.FindLinkSaleMoreInfoByCodeAndNumOrder(New GBasic.GBString("SEAT"), 1, Ref, Info, Qty)
                Dim Again As New GAccount.GSaleOperation
                ' A separate object reads sale 11 back, so the printed amount is the stored one,
                ' or "-" when not found.
                Console.WriteLine("sale 11: " & OK & ", amount " & If(GA.FindSaleOperation(Company, CS.InternalRef, 11, Again), Again.Amount.Value, "-") & ", SEAT " & Found & " " & Info.Value & ", supports " & CountInfo(GA, "SaleSupport", "SaleOperation_InternalRef=11") & ", errors " & CountInfo(GA, "SErrors", "InternalRef=11"))
                ' Teardown goes from the SEAT link, through all remaining more-info, supports and
                ' errors, to the sale row last. Each step runs only if the one before succeeded.
                OK = OK AndAlso Sale.UnLinkSaleMoreInfo(MICompany, New GBasic.GBString("SEAT"), True) AndAlso Sale.DeleteAllLinkSaleMoreInfo(True) AndAlso Sale.DeleteAllLinkSaleSupport(True) AndAlso Sale.DeleteAllLinkSErrors(True) AndAlso Sale.Delete(True)
                Console.WriteLine("sale 11 unlinked and deleted: " & OK & ", found " & GA.FindSaleOperation(Company, CS.InternalRef, 11, New GAccount.GSaleOperation) & ", more-info " & CountInfo(GA, "SaleMoreInfo", "SaleOperation_InternalRef=11"))
                Dim Order As New GAccount.GOrderOperation
                ' Order 12 is built by hand in the same session, with no sale-side counterpart.
                Order.CompanyCode.Value = Company.Value : Order.CashState_InternalRef.Value = CS.InternalRef.Value : Order.InternalRef = 12
                Order.OperationDate.Value = Day.Value : Order.OperationType = GSale.GDeclaration.EOperation.ReportOrder : Order.TicketCode.Value = "DAY" : Order.Amount.Value = 20
                MICode.Value = "NOTE"
                OK = OK AndAlso Order.AddNew(True) AndAlso Order.LinkOrderMoreInfo(MICompany, MICode, 1, New GBasic.GBString("pick up"), Qty, NumOrder, True)
                Order.Amount.Value = 25
                OK = OK AndAlso Order.Update(True) AndAlso Order.FindFirstLinkOrderMoreInfo(MICompany, MICode, Info, Qty, NumOrder)
                ' Counting rows with InternalRef=12 AND Amount=25 checks that the Update to 25
                ' reached the table.
                Console.WriteLine("order 12: " & OK & ", rows of amount 25: " & CountInfo(GA, "OrderOperation", "InternalRef=12 AND Amount=25") & ", more-info " & MICode.Value & ": " & Info.Value & ", next " & Order.FindNextLinkOrderMoreInfo(MICompany, MICode, Info, Qty, NumOrder) & ", by code " & Order.FindLinkOrderMoreInfoByCodeAndNumOrder(MICode, 1, Ref, Info, Qty))
                OK = OK AndAlso Order.UnLinkOrderMoreInfo(MICompany, MICode, True) AndAlso Order.DeleteAllLinkOrderMoreInfo(True) AndAlso Order.Delete(True)
                Console.WriteLine("order 12 deleted: " & OK & ", rows " & CountInfo(GA, "OrderOperation", "InternalRef=12"))
                Dim Trans As New GAccount.GTransactionOperation
                ' Unlike the sale and order, the transaction's InternalRef is a wrapped value set
                ' through .Value.
                Trans.CompanyCode.Value = Company.Value : Trans.CashState_InternalRef.Value = CS.InternalRef.Value : Trans.InternalRef.Value = 13
                Trans.OperationDate.Value = Day.Value : Trans.TransactionCode = 1 : Trans.Amount.Value = 42 : Trans.Difference.Value = 0
                OK = OK AndAlso Trans.AddNew(True)
                Trans.Amount.Value = 40
                OK = OK AndAlso Trans.Update(True)
                Dim T As New GAccount.GTransactionOperation
                ' T reads transaction 13 back to show the updated amount 40, or "-" when not
                ' found.
                Console.WriteLine("transaction 13: " & OK & ", amount " & If(GA.FindTransactionOperation(Company, CS.InternalRef, Trans.InternalRef, T), T.Amount.Value, "-"))
                OK = OK AndAlso Trans.Delete(True)
                Console.WriteLine("transaction 13 deleted: " & OK & ", found " & GA.FindTransactionOperation(Company, CS.InternalRef, Trans.InternalRef, New GAccount.GTransactionOperation))
                Dim Stock As New GAccount.GStock, Paper As New GAccount.GPaperManagement
                Stock.CashState_CompanyCode.Value = Company.Value : Stock.CashState_InternalRef.Value = CS.InternalRef.Value : Stock.PaperCompanyCode.Value = Company.Value : Stock.PaperCode.Value = "P80"
                ' The block runs from 2001 to 2050, which is 2050 - 2001 + 1 = 50 numbers,
                ' matching Quantity 50. The paper run repeats the same range.
                Stock.InternalRef = 14 : Stock.StartNum = 2001 : Stock.EndNum = 2050 : Stock.Quantity = 50
                Paper.CashState_CompanyCode.Value = Company.Value : Paper.CashState_InternalRef.Value = CS.InternalRef.Value : Paper.PaperCompanyCode.Value = Company.Value : Paper.PaperCode.Value = "P80"
                Paper.InternalRef = 14 : Paper.StartNum = 2001 : Paper.EndNum = 2050 : Paper.Quantity = 50
                OK = OK AndAlso Stock.AddNew(True) AndAlso Paper.AddNew(True)
                Dim Where As String = "CashState_InternalRef='" & CS.InternalRef.Value & "'"
                ' The counts cover every Stock and PaperManagement row of the session, not only
                ' the two just added.
                Console.WriteLine("stock and paper added: " & OK & ", session stock " & CountInfo(GA, "Stock", Where) & ", paper " & CountInfo(GA, "PaperManagement", Where))
            Case Else
                Console.WriteLine("unknown job " & Job)
                ' An unknown job returns 2 at once.
                Return 2
        End Select
        ' Only GA.Error is reported, whichever library call turned OK False.
        If Not OK Then Console.WriteLine("error: " & GA.Error.Class & "." & GA.Error.Method & ": " & GA.Error.message.Message & " " & GA.Error.Info)
        ' The accounting connection is closed on every path that reaches here, before the exit
        ' code is returned.
        GA.DisconnectDB()
        Return If(OK, 0, 1)
    End Function

    ''' <summary>
    ''' The session's stock, paper, credit and recycled key card rows, written into the sale data base beside
    ''' it (GSale has no calls that write them): a stock block, a paper run, a card credit and a recycled card.
    ''' </summary>
    Private Function AddSupplies(ByVal SCashState As GSale.GSCashState, ByVal Day As GBasic.GBDate) As Boolean
        ' A separate connection opened on DB\GSale.mdb; Using disposes it when the function
        ' returns.
        Using Sale As New GBasic.GMDB
            Dim Co As String = SCashState.CompanyCode.Value, Ref As String = SCashState.InternalRef.Value
            ' Each insert runs only if the one before succeeded. @p0 is the company, @p1 the
            ' session reference and @p2 the day. The stock block 1001–1100 is 1100 - 1001 + 1 =
            ' 100 numbers, matching its quantity of 100.
            Return Sale.Init("DB\GSale.mdb") AndAlso
                Sale.ExecuteParamQuery("INSERT INTO SStock VALUES (@p0,@p1,@p0,'P80',1,1001,1100,100,2,'jammed')", Co, Ref) AndAlso
                Sale.ExecuteParamQuery("INSERT INTO SPaperManagement VALUES (@p0,@p1,@p0,'P80',1,1001,1100,100)", Co, Ref) AndAlso
                Sale.ExecuteParamQuery("INSERT INTO SCreditTemposki VALUES (@p0,@p1,4,1,@p2,5001,'KC5001',20)", Co, Ref, Day.Value) AndAlso
                Sale.ExecuteParamQuery("INSERT INTO SRecycledKeycard VALUES (@p0,@p1,1,'KC4711',@p2)", Co, Ref, Day.Value)
        End Using
    End Function

    ''' <summary>
    ''' Counts a whole table through GD's own connection. The raw field value is returned as Object
    ''' so callers can concatenate it directly.
    ''' </summary>
    Private Function CountRows(ByVal GD As GData.GGData, ByVal Table As String) As Object
        Dim rs As GBasic.GMDBResultSet = Nothing
        GD.MDB.ExecuteQueryWithResultNoNbr("SELECT COUNT(*) AS N FROM " & Table, rs)
        Return rs("N").Value
    End Function

    ''' <summary>
    ''' Runs through GA's connection. Where is pasted in as SQL text, so callers must quote values
    ''' themselves, as the Ref conditions in Main do.
    ''' </summary>
    Private Function CountInfo(ByVal GA As GAccount.GGAccount, ByVal Table As String, ByVal Where As String) As Object
        Dim rs As GBasic.GMDBResultSet = Nothing, n As Integer
        GA.ExecuteQueryWithResult("SELECT COUNT(*) AS N FROM " & Table & " WHERE " & Where, rs, n)
        Return rs("N").Value
    End Function
End Module
