''' <summary>
''' The sale automaton: price categories and tickets of the main data base, the sale in progress
''' (its operations), the issue on the ticket printer and key card, the cash desk's shift and its
''' transactions, the monetic card, the fiscal receipt and the notifications.
''' </summary>
Public Class GGAutomat
    ''' <summary>
    ''' Init fills it from INI\GAutomat.ini. Its CompanyCode scopes the ticket, price group and
    ''' access-control queries.
    ''' </summary>
    Public Cfg As New GAutConfig
    ''' <summary>
    ''' NoPrint lets CanPrint pass with no printer. NoAccount skips the shift check in PrepareSale
    ''' and makes WriteTransactionEx and CreateOrder return True without writing.
    ''' </summary>
    Public NoPrint As Boolean
    Public NoAccount As Boolean
    Friend GD As GData.GGData
    Friend Printer As GDevice.GPrinterDriver
    ''' <summary>
    ''' Nothing when no key-card driver is configured; ReadCard then reports NoReader.
    ''' </summary>
    Friend KeyCard As GKeyCardDriver
    ''' <summary>
    ''' Created by the first GetFiscalDeviceFromG7Config call and kept for later calls.
    ''' </summary>
    Private Fiscal As GFiscalDevice
    Private LastError As String = ""
    ''' <summary>
    ''' The sale in progress. AddSaleOperation appends to it and ResetSaleOperations clears it; the
    ''' amount, VAT, receipt and transaction methods all walk it.
    ''' </summary>
    Private SaleOps As New List(Of GSaleInfo)
    ''' <summary>
    ''' The key card last read, or the barcode last looked up. The reload contexts require it,
    ''' IssueUnprinted and UpdateMagCard change it, and WriteKeyCard writes it.
    ''' </summary>
    Private LastKCView As KCView
    ''' <summary>
    ''' Set by CheckMagCard only when the card passes every check. Its Balance caps the sale's
    ''' deferred amount.
    ''' </summary>
    Private Card As GCardInfo
    ''' <summary>
    ''' Set by LoadReservation; WriteTransactionEx then marks that reservation picked up.
    ''' </summary>
    Private ReservationCode As String
    ''' <summary>
    ''' Seeded by Init from the highest TicketNumber in SaleTicket and raised by one for each issued
    ''' unit, so numbering carries on across restarts.
    ''' </summary>
    Private LastTicketNumber As Integer

    ''' <summary>Reads INI\GAutomat.ini, opens the main data base and makes the device drivers.</summary>
    Public Function Init(ByVal bNoPrint As Boolean, ByVal bNoAccount As Boolean) As Boolean
        NoPrint = bNoPrint : NoAccount = bNoAccount
        Dim gb As GBasic.GGBasic = (New GBasic.GBGlobal).GB
        If Not gb.Init(False) Then Return SetError(gb.Error.message.Message)
        Cfg.Read(gb.GPath & "\INI\GAutomat.ini")
        GD = (New GData.GDGlobal).GD
        Try
            If Not GD.Init() Then Return SetError("The main data base could not be opened")
            ' The access control of the sale, unless the host handed one in: DALTALIN's, as the configurator's.
            If GSDControl.GAccessControl.CurrentAccessControl Is Nothing Then
                Dim ac As New DALTALIN.GAccessControlDTA
                If Not ac.Init() Then Return SetError("DALTALIN init failed: " & gb.Error.message.Message)
                GSDControl.GAccessControl.CurrentAccessControl = ac
            End If
            If Cfg.PrinterDriver <> "" Then
                ' The driver type is resolved by name with throwOnError, so an unknown name throws
                ' and the Catch turns it into LastError. The driver's constructor gets a GPrinter
                ' carrying PrinterParam.
                Printer = CType(Activator.CreateInstance(Type.GetType(Cfg.PrinterDriver, True), New GDevice.GPrinter With {.Param = Cfg.PrinterParam}), GDevice.GPrinterDriver)
                Dim err As String = ""
                If Not Printer.Init(True, err) Then Return SetError("Printer: " & err)
            End If
            ' A key-card driver is built with no argument. ExternalAntenna comes from GAutConfig,
            ' which sets it only for an EvoMAX with a gate port.
            If Cfg.KeyCardDriver <> "" Then KeyCard = CType(Activator.CreateInstance(Type.GetType(Cfg.KeyCardDriver, True)), GKeyCardDriver) : KeyCard.ExternalAntenna = Cfg.ExternalAntenna
        Catch ex As Exception
            Return SetError(ex.Message)
        End Try
        ' IFNULL gives 0 on an empty SaleTicket, so the first issued unit gets number 1.
        Dim rs As GBasic.GMDBResultSet = Query("SELECT IFNULL(MAX(TicketNumber), 0) AS N FROM SaleTicket")
        If rs Is Nothing Then Return False
        LastTicketNumber = CInt(rs("N").Value)
        Return True
    End Function

    Public Function GetLastError() As String
        Return LastError
    End Function

    Friend Function SetError(ByVal Message As String) As Boolean
        LastError = Message
        Return False
    End Function

    Friend Function Query(ByVal Sql As String, ByVal ParamArray Values() As Object) As GBasic.GMDBResultSet
        Dim rs As GBasic.GMDBResultSet = Nothing
        If Not GD.MDB.ExecuteParamQueryWithResult(Sql, rs, Values) Then SetError("Data base: " & (New GBasic.GBGlobal).GB.Error.message.Message)
        Return rs
    End Function

    Private Function Execute(ByVal Sql As String, ByVal ParamArray Values() As Object) As Boolean
        If GD.MDB.ExecuteParamQuery(Sql, Values) Then Return True
        Return SetError("Data base: " & (New GBasic.GBGlobal).GB.Error.message.Message)
    End Function

    Friend ReadOnly Property CanPrint() As Boolean
        Get
            ' True under NoPrint even when no printer exists, so a sale can go on without paper.
            Return NoPrint OrElse Printer IsNot Nothing
        End Get
    End Property

    Public Function FormatCurr(ByVal Amount As Decimal) As String
        ' Two decimals in the current culture: 12.5 gives 12.50, or 12,50 where the comma is the
        ' decimal separator.
        Return Format(Amount, "0.00")
    End Function

    ''' <summary>The tickets priced in a price group (one per ticket and usage), or one ticket's.</summary>
    Friend Function FindTickets(ByVal PriceGroup As String, Optional ByVal Code As String = Nothing, Optional ByVal Usage As Short = 0) As List(Of GTicketInfo)
        Dim l As New List(Of GTicketInfo)
        Dim rs As GBasic.GMDBResultSet = Query("SELECT DISTINCT t.Code, t.Label, t.ProductType_Code, t.CustomerType_Code, t.Unit_Code, x.Rate AS TaxRate, s.WithPhoto, t.Printable, s.StartSale, s.EndSale, s.Caution_Code, p.Usage, p.PriceGroup_Code, pt.Label AS ProductLabel, ct.Label AS CustomerLabel, u.Label AS UnitLabel " &
            "FROM Ticket t JOIN Price p ON p.CompanyCode=t.CompanyCode AND p.Ticket_Code=t.Code LEFT JOIN TicketSale s ON s.CompanyCode=t.CompanyCode AND s.Ticket_Code=t.Code LEFT JOIN ProductType pt ON pt.CompanyCode=t.CompanyCode AND pt.Code=t.ProductType_Code " &
            "LEFT JOIN CustomerType ct ON ct.CompanyCode=t.CompanyCode AND ct.Code=t.CustomerType_Code LEFT JOIN Validity u ON u.CompanyCode=t.CompanyCode AND u.Code=t.Unit_Code LEFT JOIN Tax x ON x.CompanyCode=t.CompanyCode AND x.Code=t.TaxCode " &
            "WHERE t.CompanyCode=@p0 AND p.PriceGroup_Code=@p1 AND (@p2 IS NULL OR t.Code=@p2) AND (@p3=0 OR p.Usage=@p3) ORDER BY t.Code, p.Usage", Cfg.CompanyCode, PriceGroup, Code, Usage)
        ' A failed query gives an empty list, with the cause in LastError.
        While rs IsNot Nothing AndAlso Not rs.EOF
            l.Add(New GTicketInfo(Me, rs))
            rs.MoveNext()
        End While
        Return l
    End Function

    ''' <summary>The price groups that price at least one ticket.</summary>
    Public Function GetPriceCategoriesFromContext(ByVal Context As GDeclaration.EContext) As GPriceCategory()
        Dim l As New List(Of GPriceCategory)
        Dim rs As GBasic.GMDBResultSet = Query("SELECT Code, Label FROM PriceGroup g WHERE CompanyCode=@p0 AND EXISTS (SELECT 1 FROM Price p WHERE p.CompanyCode=g.CompanyCode AND p.PriceGroup_Code=g.Code) ORDER BY Code", Cfg.CompanyCode)
        While rs IsNot Nothing AndAlso Not rs.EOF
            ' The pay-later group is listed only for PayLater. For example, with
            ' PayLaterPriceGroup PL, the groups A and PL give A alone for Sale, and both for
            ' PayLater.
            If Context = GDeclaration.EContext.PayLater OrElse GTicketInfo.ColumnText(rs("Code").Value) <> Cfg.PayLaterPriceGroup Then l.Add(New GPriceCategory(Me, GTicketInfo.ColumnText(rs("Code").Value), GTicketInfo.ColumnText(rs("Label").Value)))
            rs.MoveNext()
        End While
        Return l.ToArray()
    End Function

    ''' <summary>
    ''' 0 means no open shift. If several rows are open, the first one returned is used.
    ''' </summary>
    Private Function OpenShiftId() As Integer
        Dim rs As GBasic.GMDBResultSet = Query("SELECT Id FROM CashDeskShift WHERE CloseDate IS NULL")
        If rs Is Nothing OrElse rs.EOF Then Return 0
        Return CInt(rs("Id").Value)
    End Function

    ''' <summary>A ticket ready to be validated in the sale, with its mandatory link tickets.</summary>
    Public Function PrepareSale(ByVal Ticket As GTicketInfo, ByVal Context As GDeclaration.EContext, ByVal ValidityDate As Date) As GSaleInfo
        ' The checks run in this order, and the first one that fails sets LastError and returns
        ' Nothing: an open shift unless NoAccount, a card for Monetic, and a reloadable key card
        ' for Reload, Extension and PayLater.
        If Not NoAccount AndAlso OpenShiftId() = 0 Then SetError("The cash desk is not open") : Return Nothing
        If Context = GDeclaration.EContext.Monetic AndAlso Card Is Nothing Then SetError("No monetic card") : Return Nothing
        If (Context = GDeclaration.EContext.Reload OrElse Context = GDeclaration.EContext.Extension OrElse Context = GDeclaration.EContext.PayLater) AndAlso (LastKCView Is Nothing OrElse Not LastKCView.CanReload) Then SetError("No key card to reload") : Return Nothing
        Return New GSaleInfo(Me, Ticket, Context, ValidityDate)
    End Function

    ''' <summary>Adds the ticket to the sale; a monetic card must cover all that it pays.</summary>
    Friend Function AddSaleOperation(ByVal si As GSaleInfo) As Boolean
        ' The ticket is added first so that DeferredAmount counts it. For example, with balance 20
        ' and 15 already deferred, a new Monetic ticket of 10 makes 25, so it is removed again.
        SaleOps.Add(si)
        Dim amount As Decimal = DeferredAmount(True)
        ' Without a monetic card there is no limit. Only operations in Monetic sales count towards
        ' the amount.
        If Card Is Nothing OrElse amount <= Card.Balance Then Return True
        SaleOps.Remove(si)
        Return SetError("Credit " & FormatCurr(Card.Balance) & " is short of " & FormatCurr(amount))
    End Function

    Public Function GetSaleOperations() As GSaleInfo()
        Return SaleOps.ToArray()
    End Function

    ''' <summary>
    ''' Also forgets the monetic card and the reservation, but keeps LastKCView.
    ''' </summary>
    Public Sub ResetSaleOperations()
        SaleOps.Clear()
        Card = Nothing
        ReservationCode = Nothing
    End Sub

    Friend Function MakeRequest(ByVal si As GSaleInfo, ByVal Ope As GSaleOpe, ByRef Number As Integer, ByRef UTID As String, ByRef UPID As String) As GDevice.GRequest
        ' Each request takes the next number, which becomes its serial number and the "N°" line on
        ' the ticket.
        LastTicketNumber += 1
        Number = LastTicketNumber
        ' The code joins product code and usage: ADULT with usage 2 gives ADULT2.
        Dim r As New GDevice.GRequest With {.Code = Ope.ProductCode & Ope.ProductUsage, .Quantity = 1}
        r.SerialNumber.Value = CStr(LastTicketNumber)
        r.CompanyCode.Value = Cfg.CompanyCode : r.PriceGroupCode.Value = si.TicketInfo.PriceGroupCode : r.TicketCode.Value = Ope.ProductCode
        r.RTicketsCodes.Add(New GDevice.GRTicketCode With {.TicketCode = Ope.ProductCode})
        r.RFields.Add(New GDevice.GRField With {.FieldType = GDevice.GDeclaration.EFieldType.ETFieldString, .Info = Ope.ProductLabel, .XPos = 5, .YPos = 5, .YDim = 4})
        ' The printed price is the unit price plus the caution: 30.00 and 5.00 print 35.00.
        r.RFields.Add(New GDevice.GRField With {.FieldType = GDevice.GDeclaration.EFieldType.ETFieldString, .Info = si.ValidityDate.ToShortDateString & "  " & FormatCurr(Ope.ProductUnitPrice + Ope.CautionPrice), .XPos = 5, .YPos = 12, .YDim = 3})
        r.RFields.Add(New GDevice.GRField With {.FieldType = GDevice.GDeclaration.EFieldType.ETFieldString, .Info = "N° " & LastTicketNumber, .XPos = 5, .YPos = 18, .YDim = 3})
        ' The photo goes only on the main product's ticket, not on its link tickets.
        If Ope Is si.GetStatusMainProduct AndAlso Not String.IsNullOrEmpty(si.Photo) Then r.RFields.Add(New GDevice.GRField With {.FieldType = GDevice.GDeclaration.EFieldType.ETFieldImage, .Info = si.Photo, .XPos = 40, .YPos = 5, .XDim = 20, .YDim = 25})
        ' Cleared first, so they stay Nothing unless the access control returns barcode data.
        UTID = Nothing : UPID = Nothing
        Dim ac As GSDControl.GAccessControl = GSDControl.GAccessControl.CurrentAccessControl
        If ac IsNot Nothing Then
            Dim v As GSDControl.CreateBarcodePermissionsView = ac.CreateBarcodePermissions(r)
            ' The barcode field and both ids are added only for an OK view that carries print
            ' data.
            If v IsNot Nothing AndAlso v.Status = GSDControl.CreateBarcodePermissionsStatusEnum.CpbprOK AndAlso v.BarcodePrintData IsNot Nothing Then
                r.RFields.Add(v.BarcodePrintData)
                UTID = v.BarcodePrintData.Info : UPID = v.HumanReadableInformation
            End If
        End If
        Return r
    End Function

    ''' <summary>Issues one unit that is not printed; a reload, extension or pay later goes on the key card.</summary>
    Friend Sub IssueUnprinted(ByVal si As GSaleInfo, ByVal Ope As GSaleOpe)
        ' Uses the same counter as MakeRequest, so printed and unprinted units draw from one
        ' sequence.
        LastTicketNumber += 1
        ' An unprinted unit gets no UTID or UPID.
        Ope.AddIssued(LastTicketNumber, Nothing, Nothing)
        ' Only the main product changes the key-card view, and only when a card was read and a
        ' reader exists. The card itself changes when WriteKeyCard runs.
        If Ope Is si.GetStatusMainProduct AndAlso LastKCView IsNot Nothing AndAlso KeyCard IsNot Nothing Then LastKCView.Apply(si, Ope)
    End Sub

    Friend Sub IssueAllWithoutPrinting()
        For Each si As GSaleInfo In SaleOps
            si.IssueWithoutPrinting()
        Next
    End Sub

    Private Function AllOperations() As IEnumerable(Of GSaleOpe)
        ' Flattens the operations of every sale, in sale order.
        Return SaleOps.SelectMany(Function(s) s.Operations())
    End Function

    Private Function IsDeferred(ByVal Ope As GSaleOpe) As Boolean
        ' An operation is deferred when the sale holding it has the Monetic context. First throws
        ' if no sale in SaleOps holds the operation.
        Return SaleOps.First(Function(s) s.Operations().Contains(Ope)).Context = GDeclaration.EContext.Monetic
    End Function

    ''' <summary>Tickets and amounts of the sale, all sold (bAll) or only those issued; the deferred
    ''' amount is what the monetic card pays.</summary>
    Public Sub GetInfoTransaction(ByVal bAll As Boolean, ByRef NbProducts As Short, ByRef CashAmount As Decimal, ByRef CustomerAmount As Decimal)
        ' bAll chooses between quantity sold and tickets issued, and the same switch goes to
        ' Amount.
        NbProducts = 0 : CashAmount = 0 : CustomerAmount = 0
        For Each o As GSaleOpe In AllOperations()
            NbProducts += CShort(If(bAll, o.Quantity, o.NumberOfPrintedTickets))
            ' Deferred amounts go to CustomerAmount, all others to CashAmount.
            If IsDeferred(o) Then CustomerAmount += o.Amount(bAll) Else CashAmount += o.Amount(bAll)
        Next
    End Sub

    Private Function DeferredAmount(ByVal bAll As Boolean) As Decimal
        ' The amount the monetic card must cover. AddSaleOperation counts everything sold;
        ' UpdateMagCard passes the caller's choice.
        Return AllOperations().Where(Function(o) IsDeferred(o)).Sum(Function(o) o.Amount(bAll))
    End Function

    Public Function GetVATAmount(ByVal bAll As Boolean, ByVal bDeferred As Boolean) As Decimal
        ' bDeferred True sums the monetic part; False sums the cash part.
        Return AllOperations().Where(Function(o) IsDeferred(o) = bDeferred).Sum(Function(o) o.VAT(bAll))
    End Function

    ''' <summary>Records the issued tickets as a transaction of the open shift.</summary>
    Public Function WriteTransactionEx(ByVal Mode As GDeclaration.EWriteTransactionMode, ByVal DataOut As String, ByVal DataIn As String, ByRef TransactionCode As Integer) As Boolean
        TransactionCode = 0
        ' Under NoAccount nothing is written and TransactionCode stays 0.
        If NoAccount Then Return True
        Dim shift As Integer = OpenShiftId()
        If shift = 0 Then Return SetError("The cash desk is not open")
        Dim nb As Short, cash, customer As Decimal
        ' The amounts count only the issued tickets.
        GetInfoTransaction(False, nb, cash, customer)
        ' InsertAtBeginning stores DataOut before DataIn; any other mode stores DataIn first.
        Dim data As String = If(Mode = GDeclaration.EWriteTransactionMode.InsertAtBeginning, DataOut & DataIn, DataIn & DataOut)
        If Not Execute("INSERT INTO SaleTransaction (Shift_Id, TransactionDate, CashAmount, CustomerAmount, Data) VALUES (@p0, @p1, @p2, @p3, @p4)", shift, Date.Now, cash, customer, data) Then Return False
        ' The new row's id is taken as the highest Id in SaleTransaction.
        TransactionCode = CInt(Query("SELECT MAX(Id) AS Id FROM SaleTransaction")("Id").Value)
        For Each si As GSaleInfo In SaleOps
            For Each o As GSaleOpe In si.Operations()
                ' Writes one SaleTicket row per issued number, so a quantity of 3 with 2 issued
                ' writes 2 rows. The stored price includes the caution.
                For Each n As Integer In o.TicketNumbers
                    If Not Execute("INSERT INTO SaleTicket (Transaction_Id, TicketNumber, Ticket_Code, Usage, Label, UnitPrice, TaxRate, Deferred, Printed, ValidityDate) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, @p7, @p8, @p9)",
                                   TransactionCode, n, o.ProductCode, o.ProductUsage, o.ProductLabel, o.ProductUnitPrice + o.CautionPrice, o.TaxRate, IsDeferred(o), o.IsPrintable, si.ValidityDate) Then Return False
                Next
            Next
        Next
        ' A loaded reservation is marked picked up only after all its tickets are recorded;
        ' GetReservations then no longer lists it.
        If ReservationCode IsNot Nothing Then Return Execute("UPDATE Reservation SET PickedUp=1 WHERE Code=@p0", ReservationCode)
        Return True
    End Function

    ''' <summary>An order for the transaction (dynamic pricing): the transaction is marked ordered (none is kept under noaccount).</summary>
    Public Function CreateOrder(ByVal TransactionCode As Integer) As Boolean
        If NoAccount Then Return True
        ' Checking that the transaction exists first gives a readable error, instead of an update
        ' that matches no row.
        Dim rs As GBasic.GMDBResultSet = Query("SELECT Id FROM SaleTransaction WHERE Id=@p0", TransactionCode)
        If rs Is Nothing OrElse rs.EOF Then Return SetError("Transaction " & TransactionCode & " not found")
        Return Execute("UPDATE SaleTransaction SET Ordered=1 WHERE Id=@p0", TransactionCode)
    End Function

    ''' <summary>The online server is the access control the host set.</summary>
    Public Function CheckOnlineServer() As Boolean
        Dim ac As GSDControl.GAccessControl = GSDControl.GAccessControl.CurrentAccessControl
        ' With no current access control this fails. Otherwise the access control's answer for the
        ' company decides, and its message becomes LastError.
        If ac Is Nothing Then Return SetError("No online server")
        Dim v As GSDControl.ValidationView = ac.CheckOnlineServer(Cfg.CompanyCode)
        If Not v.Value Then Return SetError(v.Message)
        Return True
    End Function

    Public Function GetFiscalDeviceFromG7Config() As GFiscalDevice
        ' The type is resolved by name with throwOnError, so an unknown name throws to the caller.
        ' An empty setting gives Nothing, which FiscalDeviceWriteReceipt refuses.
        If Fiscal Is Nothing AndAlso Cfg.FiscalDevice <> "" Then Fiscal = CType(Activator.CreateInstance(Type.GetType(Cfg.FiscalDevice, True)), GFiscalDevice)
        Return Fiscal
    End Function

    ''' <summary>The receipt of the issued tickets, with VAT by rate, on the fiscal device.</summary>
    Public Function FiscalDeviceWriteReceipt(ByVal Device As GFiscalDevice, ByVal IsCopy As Boolean) As Boolean
        If Device Is Nothing Then Return SetError("No fiscal device")
        Dim lines As New List(Of String)
        ' One line per operation with at least one issued ticket: the count, code plus usage, the
        ' label and the issued amount.
        For Each o As GSaleOpe In AllOperations().Where(Function(x) x.NumberOfPrintedTickets > 0)
            lines.Add(String.Format("{0} x {1} {2} {3}", o.NumberOfPrintedTickets, o.ProductCode & o.ProductUsage, o.ProductLabel, FormatCurr(o.Amount(False))))
        Next
        ' VAT is grouped by rate over all operations, using issued amounts only.
        For Each g In AllOperations().GroupBy(Function(x) x.TaxRate)
            lines.Add(String.Format("VAT {0:0.##}% {1}", g.Key, FormatCurr(g.Sum(Function(x) x.VAT(False)))))
        Next
        Dim nb As Short, cash, customer As Decimal
        GetInfoTransaction(False, nb, cash, customer)
        ' The total is the cash part plus the monetic part of the issued sale.
        lines.Add("TOTAL " & FormatCurr(cash + customer))
        If Not Device.WriteReceipt(lines.ToArray(), IsCopy) Then Return SetError("Fiscal device refused the receipt")
        Return True
    End Function

    Public Function OpenCashDesk() As Boolean
        ' Refused while a shift is open, so OpenShiftId finds at most the one row opened here.
        If OpenShiftId() <> 0 Then Return SetError("The cash desk is already open")
        Return Execute("INSERT INTO CashDeskShift (OpenDate) VALUES (@p0)", Date.Now)
    End Function

    Public Function StopCashDesk() As Boolean
        Dim shift As Integer = OpenShiftId()
        If shift = 0 Then Return SetError("The cash desk is not open")
        ' Stamps the current time on the shift OpenShiftId found.
        Return Execute("UPDATE CashDeskShift SET CloseDate=@p0 WHERE Id=@p1", Date.Now, shift)
    End Function

    ''' <summary>Cash and deferred (B2B) turnover of the open shift.</summary>
    Public Sub GetCashDeskAmount(ByRef CashAmount As Decimal, ByRef B2BAmount As Decimal)
        ' IFNULL makes both sums 0 for a shift with no transactions. On a failed query the ByRef
        ' values keep whatever the caller passed.
        Dim rs As GBasic.GMDBResultSet = Query("SELECT IFNULL(SUM(CashAmount), 0) AS C, IFNULL(SUM(CustomerAmount), 0) AS B FROM SaleTransaction WHERE Shift_Id=@p0", OpenShiftId())
        If rs Is Nothing Then Return
        CashAmount = CDec(rs("C").Value) : B2BAmount = CDec(rs("B").Value)
    End Sub

    Private Function CountShiftTickets(ByVal OnlyPrinted As Boolean) As Integer
        ' OnlyPrinted is passed as 1 or 0, and "@p1=0" drops the Printed filter, so every ticket
        ' of the shift counts.
        Dim rs As GBasic.GMDBResultSet = Query("SELECT COUNT(*) AS N FROM SaleTicket s JOIN SaleTransaction t ON t.Id=s.Transaction_Id WHERE t.Shift_Id=@p0 AND (@p1=0 OR s.Printed=1)", OpenShiftId(), If(OnlyPrinted, 1, 0))
        Return If(rs Is Nothing, 0, CInt(rs("N").Value))
    End Function

    Public Function GetNumberOfPrintedTickets() As Integer
        Return CountShiftTickets(True)
    End Function

    Public Function GetNumberOfProducts() As Integer
        Return CountShiftTickets(False)
    End Function

    ''' <summary>
    ''' A notification is kept when At lies between ValidFrom and ValidTo, both included. A missing
    ''' ValidFrom leaves the Date default and a missing ValidTo becomes Date.MaxValue. On a failed
    ''' query the answer is returned with its default values.
    ''' </summary>
    Public Function GetNotifications(ByVal At As Date, ByVal Lang As GDeclaration.ELanguageAutomat) As GetNotificationsAnswer
        Dim a As New GetNotificationsAnswer
        Dim rs As GBasic.GMDBResultSet = Query("SELECT * FROM Notification ORDER BY Id")
        If rs Is Nothing Then Return a
        Dim l As New List(Of GNotification)
        While Not rs.EOF
            Dim n As New GNotification With {.Id = CInt(rs("Id").Value), .Severity = GTicketInfo.ColumnText(rs("Severity").Value), .Name = GTicketInfo.ColumnText(rs("Name").Value), .Description = GTicketInfo.ColumnText(rs("Description").Value)}
            If Not IsDBNull(rs("ValidFrom").Value) Then n.ValidFrom = CDate(rs("ValidFrom").Value)
            n.ValidTo = If(IsDBNull(rs("ValidTo").Value), Date.MaxValue, CDate(rs("ValidTo").Value))
            If n.ValidFrom <= At AndAlso At <= n.ValidTo Then l.Add(n)
            rs.MoveNext()
        End While
        a.Notifications = l.ToArray()
        a.Result = GetNotificationsResult.Ok
        Return a
    End Function

    ''' <summary>What the key-card reader finds on its antenna.</summary>
    Public Function CheckKC() As CheckKCView
        Dim data As String = ""
        Return ReadCard(data).ReadStatus
    End Function

    ''' <summary>
    ''' Data receives the raw card text. The view is built from it only when the read succeeded;
    ''' otherwise it gets an empty string.
    ''' </summary>
    Private Function ReadCard(ByRef Data As String) As KCView
        Dim st As CheckKCStatus = CheckKCStatus.OK
        If KeyCard Is Nothing Then
            st = CheckKCStatus.NoReader
        ElseIf Not KeyCard.ReadCard(Data) Then
            st = CheckKCStatus.NoCard
        End If
        ' The last argument is False for a key-card read and True for the barcode lookup in
        ' ReadBarcode.
        Dim v As New KCView(Me, st, If(st = CheckKCStatus.OK, Data, ""), False)
        If st <> CheckKCStatus.OK Then v.ReadStatus.ErrorMessage = If(st = CheckKCStatus.NoReader, "No key-card reader", "No card on the reader")
        Return v
    End Function

    Public Function ReadKC(ByVal Lang As GDeclaration.ELanguageAutomat) As KCView
        ' Passing a literal to the ByRef Data hands ReadCard a temporary, so the raw text reaches
        ' the caller only through the view.
        LastKCView = ReadCard("")
        Return LastKCView
    End Function

    ''' <summary>A barcode ticket: the permissions sold under that ticket number.</summary>
    Public Function ReadBarcode(ByVal Barcode As String, ByVal Lang As GDeclaration.ELanguageAutomat) As KCView
        ' Builds the same text as a key card's data: a DataCarrierId line, then one Permission
        ' line per SaleTicket row with that number.
        Dim sb As New System.Text.StringBuilder("DataCarrierId=" & Barcode & vbLf)
        ' Compared as text after Trim, so " 42" matches ticket number 42.
        Dim rs As GBasic.GMDBResultSet = Query("SELECT Ticket_Code, Usage, Label, ValidityDate FROM SaleTicket WHERE CAST(TicketNumber AS TEXT)=@p0", Trim(Barcode))
        Dim found As Boolean
        While rs IsNot Nothing AndAlso Not rs.EOF
            found = True
            ' The end date is the validity date plus usage minus one day, and never earlier than
            ' the start. Usage 3 ends two days later; usage 0 or 1 ends the same day. The trailing
            ' empty field closes the line with a semicolon.
            sb.Append("Permission=" & String.Join(";", rs("Ticket_Code").Value, rs("Usage").Value, rs("Label").Value, CDate(rs("ValidityDate").Value).AddDays(Math.Max(1, CInt(rs("Usage").Value)) - 1).ToString("yyyy-MM-dd"), "") & vbLf)
            rs.MoveNext()
        End While
        ' An unknown number gives ReadError and still replaces LastKCView.
        LastKCView = New KCView(Me, If(found, CheckKCStatus.OK, CheckKCStatus.ReadError), sb.ToString, True)
        If Not found Then LastKCView.ReadStatus.ErrorMessage = "Unknown barcode " & Barcode
        Return LastKCView
    End Function

    ''' <summary>
    ''' Checks a monetic card: magnetic card data "id;balance;expiry" or, when Data is empty, the key
    ''' card's Monetic line (Data then gets it).
    ''' </summary>
    Public Function CheckMagCard(ByVal Lang As GDeclaration.ELanguageAutomat, ByRef Data As String, ByVal Info As GCardInfo, ByVal ValidityDate As Date, ByRef ErrorText As String) As GDeclaration.ECheckMagCard
        ' The previous card is dropped first, so a failed check leaves no card on the sale.
        Card = Nothing
        ' An empty Data means the key card is read instead of magnetic data.
        Info.IsKeyCard = (Data = "")
        If Info.IsKeyCard Then
            LastKCView = ReadCard("")
            If LastKCView.ReadStatus.Status <> CheckKCStatus.OK OrElse LastKCView.Monetic = "" Then ErrorText = "No monetic key card" : Return GDeclaration.ECheckMagCard.CMG_NO_CARD
            Data = LastKCView.Monetic
        End If
        ' Needs at least three fields: a non-empty id, a numeric balance and a parsable expiry
        ' date. Anything less gives CMG_INVALID.
        Dim f As String() = Data.Split(";"c)
        Dim d As Date
        If f.Length < 3 OrElse f(0).Trim = "" OrElse Not IsNumeric(f(1)) OrElse Not Date.TryParse(f(2), d) Then ErrorText = "Unreadable card data" : Return GDeclaration.ECheckMagCard.CMG_INVALID
        ' Val reads the balance with a dot as the decimal separator whatever the culture, which
        ' matches the text UpdateMagCard writes.
        Info.CardId = f(0).Trim : Info.Balance = CDec(Val(f(1))) : Info.ExpiryDate = d
        ' A card that expires on the validity day itself still passes; only an earlier expiry
        ' fails.
        If d < ValidityDate.Date Then ErrorText = "Card expired on " & d.ToShortDateString : Return GDeclaration.ECheckMagCard.CMG_EXPIRED
        ' A zero or negative balance fails whatever the sale would cost.
        If Info.Balance <= 0 Then ErrorText = "No credit left" : Return GDeclaration.ECheckMagCard.CMG_NO_CREDIT
        ' The card is kept only after every check has passed.
        Card = Info
        Return GDeclaration.ECheckMagCard.CMG_OK
    End Function

    ''' <summary>
    ''' Debits the monetic card by the deferred amount (all sold, or only the issued tickets) and
    ''' gives its new data; a key card's is written by WriteKeyCard.
    ''' </summary>
    Public Function UpdateMagCard(ByRef Data As String, ByVal bTicketSold As Boolean, ByRef bRewriteFile As Boolean) As Boolean
        bRewriteFile = False
        If Card Is Nothing Then Return SetError("No monetic card")
        ' bTicketSold picks everything sold or only the issued tickets. For example, balance 50
        ' with 12.50 deferred leaves 37.50.
        Dim amount As Decimal = DeferredAmount(bTicketSold)
        If amount > Card.Balance Then Return SetError("Credit " & FormatCurr(Card.Balance) & " is short of " & FormatCurr(amount))
        Card.Balance -= amount
        ' The balance is written with the invariant dot, so CheckMagCard can read it back with
        ' Val.
        Data = String.Join(";", Card.CardId, Card.Balance.ToString("0.00", Globalization.CultureInfo.InvariantCulture), Card.ExpiryDate.ToString("yyyy-MM-dd"))
        ' A key card's line goes into LastKCView, for WriteKeyCard to write later. A magnetic
        ' card's data goes back to the caller with bRewriteFile True.
        If Card.IsKeyCard Then LastKCView.Monetic = Data
        bRewriteFile = Not Card.IsKeyCard
        Return True
    End Function

    Public Function WriteKeyCard() As Boolean
        If KeyCard Is Nothing OrElse LastKCView Is Nothing Then Return SetError("No key card")
        ' Writes the whole view as ToData renders it, including the changes made by IssueUnprinted
        ' and UpdateMagCard.
        If Not KeyCard.WriteCard(LastKCView.ToData()) Then Return SetError("The key card could not be written")
        Return True
    End Function

    ''' <summary>The reservations not yet picked up.</summary>
    Public Function GetReservations() As String()
        Dim l As New List(Of String)
        ' DISTINCT because one reservation code can span several rows.
        Dim rs As GBasic.GMDBResultSet = Query("SELECT DISTINCT Code FROM Reservation WHERE PickedUp=0 ORDER BY Code")
        While rs IsNot Nothing AndAlso Not rs.EOF
            l.Add(GTicketInfo.ColumnText(rs("Code").Value))
            rs.MoveNext()
        End While
        Return l.ToArray()
    End Function

    ''' <summary>Puts a reservation's tickets in the sale, as its sale operations.</summary>
    Public Function LoadReservation(ByVal Code As String) As Boolean
        ' The sale is cleared first. If an error stops the load part-way, the operations already
        ' added stay, but ReservationCode stays unset.
        ResetSaleOperations()
        Dim rs As GBasic.GMDBResultSet = Query("SELECT * FROM Reservation WHERE Code=@p0 AND PickedUp=0", Code)
        While rs IsNot Nothing AndAlso Not rs.EOF
            ' Looks the ticket up by the row's price group, code and usage, and takes the first
            ' match.
            Dim ti As GTicketInfo = FindTickets(GTicketInfo.ColumnText(rs("PriceGroup_Code").Value), GTicketInfo.ColumnText(rs("Ticket_Code").Value), CShort(rs("Usage").Value)).FirstOrDefault()
            If ti Is Nothing Then Return SetError("Reservation " & Code & ": ticket " & GTicketInfo.ColumnText(rs("Ticket_Code").Value) & " not found")
            ' PrepareSale's checks apply here too, so a closed cash desk stops the load unless
            ' NoAccount is set.
            Dim si As GSaleInfo = PrepareSale(ti, GDeclaration.EContext.Reservation, CDate(rs("ValidityDate").Value))
            If si Is Nothing Then Return False
            ' The reservation's client goes on the main product of the sale.
            si.GetStatusMainProduct.Client = New GClientInfo With {.SurName = GTicketInfo.ColumnText(rs("SurName").Value), .Name = GTicketInfo.ColumnText(rs("Name").Value)}
            If Not IsDBNull(rs("BirthDate").Value) Then si.GetStatusMainProduct.Client.BirthDate = CDate(rs("BirthDate").Value)
            si.Validate(CInt(rs("Quantity").Value))
            rs.MoveNext()
        End While
        ' An unknown code, or one whose rows are all picked up, leaves the sale empty and gives
        ' this error.
        If SaleOps.Count = 0 Then Return SetError("No reservation " & Code & " to pick up")
        ReservationCode = Code
        Return True
    End Function
End Class
