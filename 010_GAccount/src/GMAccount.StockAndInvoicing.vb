Imports GBasic

Partial Public Class GMAccount

    ''' <summary>
    ''' Reads paper management, stock and card credit rows one at a time, and links contract
    ''' customer payment, sale and order operations to an invoice or removes those links. Each
    ''' reader keeps its query in a class-level result set, this field for credit rows. A FindFirst
    ''' call opens the set and fills the entity from the first row. Each FindNext call advances that
    ''' same set and closes it at the end, so FindNext follows a FindFirst that returned True. When
    ''' GCommit is True, each invoicing method runs in one transaction that EndTransaction ends with
    ''' the final OK.
    ''' </summary>
    Private MyResultCreditTemposki As GMDBResultSet

#Region "Stock"

    'Paper Management
    Public Function FindFirstPaperManagement(PaperCompanyCode As GBasic.GBString, PaperCode As GBasic.GBString, ByRef PaperManagement As GPaperManagement) As Boolean
        ' Ok is overwritten by the query result, and False comes back both when the query fails
        ' and when no row matches, so a caller cannot tell these two cases apart.
        Dim Ok As Boolean = True
        Dim SQL As String

        SQL = " SELECT CashState_CompanyCode,CashState_InternalRef,PaperCompanyCode,PaperCode,"
        SQL = SQL & "InternalRef,StartNum,EndNum,Quantity"
        SQL = SQL & " FROM PaperManagement"
        ' VBtoSQLEgal supplies the comparison as well as the value, which is why the column name
        ' is not followed by "=" here.
        SQL = SQL & " WHERE PaperCompanyCode" & PaperCompanyCode.VBtoSQLEgal
        SQL = SQL & " AND PaperCode" & PaperCode.VBtoSQLEgal

        Dim NRecords As Integer

        ' The result set goes into the class-level field so FindNextPaperManagement can keep
        ' reading it; when rows exist it stays open on the first row.
        Ok = MDB.ExecuteQueryWithResult(SQL, MyResultPaperManagement, NRecords)

        If Ok Then
            If NRecords <> 0 Then
                ' Only the first row is copied here; the remaining rows come through
                ' FindNextPaperManagement.
                InitPaperManagement(MyResultPaperManagement, PaperManagement)
            Else
                'nessuna riga
                MyResultPaperManagement.Close()
                ' The set is already closed at this point, so after a False result
                ' FindNextPaperManagement must not be called.
                Ok = False
            End If
        End If

        FindFirstPaperManagement = Ok

    End Function

    'Stock
    Public Function FindNextStock(ByRef Stock As GStock) As Boolean

        Dim Ok As Boolean = True

        ' MyResultStock must already be open on a row; moving before the EOF test means the row
        ' returned by the previous call is never returned twice.
        MyResultStock.MoveNext()

        If MyResultStock.EOF Then
            ' At end of data the set is closed and Stock is left as it was, so a caller's read
            ' loop has to stop at the first False.
            MyResultStock.Close()
            Ok = False
        End If

        ' InitStock also reads NoPrintedQuantity and NPPQRemark, so the query that fills
        ' MyResultStock must select those columns, which the paper management query does not.
        If Ok Then InitStock(MyResultStock, Stock)

        FindNextStock = Ok

    End Function

    'Paper Management
    Public Function FindNextPaperManagement(ByRef PaperManagement As GPaperManagement) As Boolean

        Dim Ok As Boolean = True

        ' With three matching rows, FindFirstPaperManagement returns row 1, two calls here return
        ' rows 2 and 3, and the third call hits EOF, closes the set and returns False.
        MyResultPaperManagement.MoveNext()

        If MyResultPaperManagement.EOF Then
            MyResultPaperManagement.Close()
            Ok = False
        End If

        If Ok Then InitPaperManagement(MyResultPaperManagement, PaperManagement)

        FindNextPaperManagement = Ok

    End Function

    ''' <summary>
    ''' Copies the current row into Stock; code columns go through SQLToVB, which converts the
    ''' database value into the wrapper, while the reference, range and quantity columns are
    ''' assigned straight from the column value.
    ''' </summary>
    Private Sub InitStock(MyResult As GMDBResultSet, ByRef Stock As GStock)

        Stock.CashState_CompanyCode.SQLToVB(MyResult.rdoColumns("CashState_CompanyCode").Value)
        Stock.CashState_InternalRef.SQLToVB(MyResult.rdoColumns("CashState_InternalRef").Value)
        Stock.PaperCompanyCode.SQLToVB(MyResult.rdoColumns("PaperCompanyCode").Value)
        Stock.InternalRef = MyResult.rdoColumns("InternalRef").Value
        Stock.PaperCode.SQLToVB(MyResult.rdoColumns("PaperCode").Value)
        Stock.StartNum = MyResult.rdoColumns("StartNum").Value
        Stock.EndNum = MyResult.rdoColumns("EndNum").Value
        Stock.Quantity = MyResult.rdoColumns("Quantity").Value
        Stock.NoPrintedQuantity = MyResult.rdoColumns("NoPrintedQuantity").Value
        Stock.NPPQRemark.SQLToVB(MyResult.rdoColumns("NPPQRemark").Value)

    End Sub

    ''' <summary>
    ''' Same mapping as InitStock without the two not-printed columns; every column read here must
    ''' appear in the SELECT of FindFirstPaperManagement.
    ''' </summary>
    Private Sub InitPaperManagement(MyResult As GMDBResultSet, ByRef PaperManagement As GPaperManagement)

        PaperManagement.CashState_CompanyCode.SQLToVB(MyResult.rdoColumns("CashState_CompanyCode").Value)
        PaperManagement.CashState_InternalRef.SQLToVB(MyResult.rdoColumns("CashState_InternalRef").Value)
        PaperManagement.PaperCompanyCode.SQLToVB(MyResult.rdoColumns("PaperCompanyCode").Value)
        PaperManagement.InternalRef = MyResult.rdoColumns("InternalRef").Value
        PaperManagement.PaperCode.SQLToVB(MyResult.rdoColumns("PaperCode").Value)
        PaperManagement.StartNum = MyResult.rdoColumns("StartNum").Value
        PaperManagement.EndNum = MyResult.rdoColumns("EndNum").Value
        PaperManagement.Quantity = MyResult.rdoColumns("Quantity").Value

    End Sub

#End Region

#Region "Credit Temposki"

    'Credit Temposki
    Public Function FindFirstCreditTemposki(CardNumber As Integer, ByRef CreditTemposki As GCreditTemposki) As Boolean
        ' Same first/next pattern as FindFirstPaperManagement, over all CreditTemposki rows of one
        ' card.
        Dim Ok As Boolean = True
        Dim SQL As String

        SQL = " SELECT CompanyCode,CashState_InternalRef,InternalRef,TransactionCode,"
        SQL = SQL & "OperationDate,CardNumber,BarCode,Credit"
        SQL = SQL & " FROM CreditTemposki"
        ' CardNumber is an Integer, so it is appended after an explicit "=" instead of going
        ' through VBtoSQLEgal like the string keys.
        SQL = SQL & " WHERE CardNumber=" & CardNumber

        Dim NRecords As Integer

        ' Kept in MyResultCreditTemposki so FindNextCreditTemposki continues from this row.
        Ok = MDB.ExecuteQueryWithResult(SQL, MyResultCreditTemposki, NRecords)

        If Ok Then
            If NRecords <> 0 Then
                InitCreditTemposki(MyResultCreditTemposki, CreditTemposki)
            Else
                'nessuna riga
                MyResultCreditTemposki.Close()
                ' No rows: the set is closed above and False is returned, so
                ' FindNextCreditTemposki must not follow.
                Ok = False
            End If
        End If

        FindFirstCreditTemposki = Ok

    End Function

    'Credit Temposki
    Public Function FindNextCreditTemposki(ByRef CreditTemposki As GCreditTemposki) As Boolean

        Dim Ok As Boolean = True

        ' Advances first, then tests EOF; on EOF the set is closed and CreditTemposki keeps the
        ' previous row's values.
        MyResultCreditTemposki.MoveNext()

        If MyResultCreditTemposki.EOF Then
            MyResultCreditTemposki.Close()
            Ok = False
        End If

        If Ok Then InitCreditTemposki(MyResultCreditTemposki, CreditTemposki)

        FindNextCreditTemposki = Ok

    End Function

    ''' <summary>
    ''' OperationDate and Credit are set through their Value properties, the codes and bar code
    ''' through SQLToVB, and the numeric keys by direct assignment.
    ''' </summary>
    Private Sub InitCreditTemposki(MyResult As GMDBResultSet, ByRef CreditTemposki As GCreditTemposki)

        CreditTemposki.CompanyCode.SQLToVB(MyResult.rdoColumns("CompanyCode").Value)
        CreditTemposki.CashState_InternalRef.SQLToVB(MyResult.rdoColumns("CashState_InternalRef").Value)
        CreditTemposki.InternalRef = MyResult.rdoColumns("InternalRef").Value
        CreditTemposki.TransactionCode = MyResult.rdoColumns("TransactionCode").Value
        CreditTemposki.OperationDate.Value = MyResult.rdoColumns("OperationDate").Value
        CreditTemposki.CardNumber = MyResult.rdoColumns("CardNumber").Value
        CreditTemposki.BarCode.SQLToVB(MyResult.rdoColumns("BarCode").Value)
        CreditTemposki.Credit.Value = MyResult.rdoColumns("Credit").Value

    End Sub

#End Region

    ''' <summary>
    ''' Inserts one PaymentOperationInvoice row per matching payment or credit operation of the
    ''' contract customer, linking it to invoice ICode of CompanyCode; payment operations carry no
    ''' BInvoice flag here.
    ''' </summary>
    Public Function InvoicingPaymentOperation(CompanyCode As GBasic.GBString, ICode As GBasic.GBString, StartDate As GBasic.GBDate, EndDate As GBasic.GBDate, ContractCustomerCode As GBasic.GBString, GCommit As Boolean) As Boolean
        Dim SQL As String
        Dim NRecords As Integer
        Dim i As Integer
        Dim MyResult As GMDBResultSet = Nothing
        Dim OK As Boolean = True

        '----- Estraggo 
        SQL = "SELECT S.CompanyCode,S.CashState_InternalRef,S.InternalRef"
        SQL = SQL & " FROM PaymentOperation AS S, CashState as CS "
        ' Only payment and credit operation types qualify; the join to CashState makes the date
        ' filter apply to the cash state's AccountingDate, with both StartDate and EndDate
        ' included.
        SQL = SQL & " WHERE (S.OperationType=" & EPaymentOperationType.EPayment & " OR S.OperationType=" & EPaymentOperationType.ECredit & ")"
        SQL = SQL & " AND CS.CompanyCode=S.CompanyCode"
        SQL = SQL & " AND CS.InternalRef=S.CashState_InternalRef "
        SQL = SQL & " AND CS.AccountingDate >= " & StartDate.DateTimeVBtoSQL(MDB.BaseType)
        SQL = SQL & " AND CS.AccountingDate <= " & EndDate.DateTimeVBtoSQL(MDB.BaseType)
        SQL = SQL & " AND S.ContractCustomerCompanyCode" & CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND S.ContractCustomerCode" & ContractCustomerCode.VBtoSQLEgal
        SQL = SQL & " AND S.PaymentTypeCode" & GDataGDGlobal_definst.GD.GDConfig.TermPayment_Code.VBtoSQLDiff
        OK = MDB.ExecuteQueryWithResult(SQL, MyResult, NRecords)

        ' The select runs before the transaction starts; "And OK" keeps a failed select as a
        ' failure even when BeginTransaction succeeds, and BeginTransaction is still called in
        ' that case.
        If GCommit Then OK = MDB.BeginTransaction() And OK
        ' Loops over the NRecords rows counted by the select, reading the current row and then
        ' advancing with MoveNext.
        For i = 0 To NRecords - 1
            SQL = "INSERT INTO PaymentOperationInvoice (PaymentOperation_CompanyCode,PaymentOperation_CashStateRef,"
            SQL = SQL & "PaymentOperationInternalRef,Invoice_CompanyCode,Invoice_Code)"
            SQL = SQL & " VALUES ("
            SQL = SQL & "'" & Trim(MyResult.rdoColumns("CompanyCode").Value) & "'"
            SQL = SQL & ",'" & Trim(MyResult.rdoColumns("CashState_InternalRef").Value) & "'"
            ' InternalRef is written without quotes, unlike the two preceding keys, which are
            ' quoted.
            SQL = SQL & "," & Trim(MyResult.rdoColumns("InternalRef").Value)
            SQL = SQL & "," & CompanyCode.VBtoSQL
            SQL = SQL & "," & ICode.VBtoSQL
            SQL = SQL & " ) "

            ' After the first failed insert OK stays False; the loop still walks the remaining
            ' rows but executes no further statements.
            If OK Then OK = MDB.ExecuteQuery(SQL)
            MyResult.MoveNext()
        Next
        ' EndTransaction gets the final OK, so a single failed insert decides the outcome of the
        ' whole batch; without GCommit, inserts made before a failure stay in place.
        If GCommit Then MDB.EndTransaction(OK)
        If Not MyResult Is Nothing Then MyResult.Close()

        InvoicingPaymentOperation = OK

    End Function

    ''' <summary>
    ''' Links contract customer sales in the date range to invoice ICode and sets their BInvoice
    ''' flag, optionally limited to tickets of one group and to a list of vouchers; because only
    ''' rows with BInvoice False are selected, a second run over the same range does not link a sale
    ''' again.
    ''' </summary>
    Public Function InvoicingSaleOperation(CompanyCode As GBasic.GBString, ICode As GBasic.GBString, StartDate As GBasic.GBDate, EndDate As GBasic.GBDate, GroupCode As GBasic.GBString, ContractCustomerCode As GBasic.GBString, IVouchers As String, GCommit As Boolean) As Boolean
        Dim SO As String
        Dim SVI As String
        Dim NRecords As Integer
        Dim i As Short
        Dim MyResult As GMDBResultSet = Nothing
        Dim MyResult1 As GMDBResultSet = Nothing
        Dim OK As Boolean = True
        Dim oTickets As Collection = New Collection()
        Dim oTicket As GBasic.GBString
        Dim NumTicket As String
        Dim TicketGrp As String
        Dim TmpCompanyCode As GBasic.GBString = New GBasic.GBString()
        Dim TmpCashStateCode As GBasic.GBString = New GBasic.GBString()
        Dim TmpBInvoice As GBasic.GBBoolean = New GBasic.GBBoolean()
        Dim TmpBInvoiceTrue As GBasic.GBBoolean = New GBasic.GBBoolean()

        TmpBInvoice.Value = False
        TmpBInvoiceTrue.Value = True

        OK = True
        ' With a group given, builds a lookup from ticket code plus minimum unit to group code;
        ' e.g. Ticket_Code "ABC  " with Ticket_MinUnit 5 gives key "ABC5", since Str(5) is " 5"
        ' and both parts are trimmed.
        If GroupCode.Value <> "" Then
            '---- Estraggo la lista dei tickets nel gruppo 
            SO = " SELECT Group_Code,Ticket_Code,Ticket_MinUnit "
            SO = SO & " FROM GroupTicket "
            SO = SO & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
            SO = SO & " AND Group_Type" & GDataGDGlobal_definst.GD.GetGroupTypeCode(GData.GDeclaration.EGroupTypeCode.GroupTicket).VBtoSQLEgal
            SO = SO & " AND Group_Code" & GroupCode.VBtoSQLEgal
            ' This read goes through GD rather than MDB.
            OK = GDataGDGlobal_definst.GD.ExecuteQueryWithResult(SO, MyResult, NRecords)
            For i = 0 To NRecords - 1
                oTicket = New GBasic.GBString()
                oTicket.SQLToVB(MyResult.rdoColumns("Group_Code").Value)
                ' Collection keys must be unique, so a ticket and minimum unit pair listed twice
                ' in the group makes Add raise an error.
                oTickets.Add(oTicket, Trim(MyResult.rdoColumns("Ticket_Code").Value) & Trim(Str(MyResult.rdoColumns("Ticket_MinUnit").Value)))
                MyResult.MoveNext()
            Next
            If Not MyResult Is Nothing Then MyResult.Close()
        End If


        '----- Estraggo la lista dei biglietti 
        SO = "SELECT S.CompanyCode,S.CashState_InternalRef,S.InternalRef,S.TicketCode,S.TicketMinUnit"
        SO = SO & " FROM SaleOperation AS S, CashState as CS "
        SO = SO & " WHERE CS.CompanyCode=S.CompanyCode"
        SO = SO & " AND CS.InternalRef=S.CashState_InternalRef "
        SO = SO & " AND CS.AccountingDate >= " & StartDate.DateTimeVBtoSQL(MDB.BaseType)
        SO = SO & " AND CS.AccountingDate <= " & EndDate.DateTimeVBtoSQL(MDB.BaseType)
        SO = SO & " AND S.TicketCompanyCode = " & CompanyCode.VBtoSQL()
        ' Sales without a contract customer are excluded.
        SO = SO & " AND S.ContractCustomerCode IS NOT NULL "
        SO = SO & " AND S.ContractCustomerCompanyCode" & CompanyCode.VBtoSQLEgal
        SO = SO & " AND S.ContractCustomerCode" & ContractCustomerCode.VBtoSQLEgal
        ' Only sales not yet flagged as invoiced are selected; the loop below sets the flag on
        ' each sale it links.
        SO = SO & " AND S.BInvoice=" & TmpBInvoice.VBtoSQL(MDB.BaseType)
        ' IVouchers is inserted as is inside IN (...), so the caller passes a ready-made
        ' comma-separated list of SQL values; an empty string means no voucher filter.
        If IVouchers <> "" Then
            SO = SO & " AND S.Voucher IN (" & IVouchers & ")"
        End If
        ' No row count is returned here, so the loop below is driven by EOF instead of a counter.
        OK = MDB.ExecuteQueryWithResultNoNbr(SO, MyResult1)

        If GCommit Then OK = MDB.BeginTransaction() And OK
        ' Unlike the payment version, the loop stops at the first failure instead of walking the
        ' remaining rows.
        Do While OK AndAlso Not MyResult1.EOF
            ' Without a group, TicketGrp is "" and equals the empty GroupCode, so every sale
            ' passes; with group "G1", a sale keyed "ABC5" that maps to "G1" is linked, and a
            ' ticket missing from the lookup gets "" and is skipped.
            If GroupCode.Value <> "" Then
                NumTicket = Trim(MyResult1.rdoColumns("TicketCode").Value) & Trim(Str(MyResult1.rdoColumns("TicketMinUnit").Value))
                oTicket = FindColItem(oTickets, NumTicket)
                If oTicket Is Nothing Then
                    TicketGrp = ""
                Else
                    TicketGrp = oTicket.Value
                End If
            Else
                TicketGrp = ""
            End If

            If TicketGrp = GroupCode.Value Then
                SVI = "INSERT INTO SaleOperationInvoice (SaleOperation_CompanyCode,SaleOperation_CashStateRef,"
                SVI = SVI & "SaleOperation_InternalRef,Invoice_CompanyCode,Invoice_Code)"
                SVI = SVI & " VALUES ('" & Trim(MyResult1.rdoColumns("CompanyCode").Value) & "'"
                SVI = SVI & ",'" & Trim(MyResult1.rdoColumns("CashState_InternalRef").Value) & "'"
                ' InternalRef is written without quotes and, unlike the payment version, without
                ' Trim.
                SVI = SVI & "," & MyResult1.rdoColumns("InternalRef").Value
                SVI = SVI & "," & CompanyCode.VBtoSQL
                SVI = SVI & "," & ICode.VBtoSQL
                SVI = SVI & " ) "

                If OK Then OK = MDB.ExecuteQuery(SVI)

                ' Sets the flag on the same sale just linked, matched by CompanyCode,
                ' CashState_InternalRef and InternalRef.
                SVI = "UPDATE SaleOperation SET BInvoice=" & TmpBInvoiceTrue.VBtoSQL(MDB.BaseType)

                ' TmpCompanyCode and TmpCashStateCode are reused across rows; on a DBNull column
                ' the wrapper keeps the value it already held.
                If Not IsDBNull(MyResult1.rdoColumns("CompanyCode").Value) Then
                    TmpCompanyCode.Value = Trim(MyResult1.rdoColumns("CompanyCode").Value)
                End If
                SVI = SVI & " WHERE CompanyCode" & TmpCompanyCode.VBtoSQLEgal

                If Not IsDBNull(MyResult1.rdoColumns("CashState_InternalRef").Value) Then
                    TmpCashStateCode.Value = Trim(MyResult1.rdoColumns("CashState_InternalRef").Value)
                End If
                SVI = SVI & " AND CashState_InternalRef" & TmpCashStateCode.VBtoSQLEgal

                SVI = SVI & " AND InternalRef=" & MyResult1.rdoColumns("InternalRef").Value
                If OK Then OK = MDB.ExecuteQuery(SVI)
            End If
            MyResult1.MoveNext()
        Loop
        ' The insert and the flag update for every linked sale share one transaction outcome.
        If GCommit Then MDB.EndTransaction(OK)
        If Not MyResult1 Is Nothing Then MyResult1.Close()

        InvoicingSaleOperation = OK

    End Function

    ''' <summary>
    ''' Mirrors InvoicingSaleOperation over OrderOperation and OrderOperationInvoice, with the same
    ''' group lookup, voucher filter and BInvoice handling.
    ''' </summary>
    Public Function InvoicingOrderOperation(CompanyCode As GBasic.GBString, ICode As GBasic.GBString, StartDate As GBasic.GBDate, EndDate As GBasic.GBDate, GroupCode As GBasic.GBString, ContractCustomerCode As GBasic.GBString, IVouchers As String, GCommit As Boolean) As Boolean
        Dim SO As String
        Dim SVI As String
        Dim NRecords As Integer
        Dim i As Short
        Dim MyResult As GMDBResultSet = Nothing
        Dim MyResult1 As GMDBResultSet = Nothing
        Dim OK As Boolean = True
        Dim oTickets As Collection = New Collection()
        Dim oTicket As GBasic.GBString
        Dim NumTicket As String
        Dim TicketGrp As String
        Dim TmpCompanyCode As GBasic.GBString = New GBasic.GBString()
        Dim TmpCashStateCode As GBasic.GBString = New GBasic.GBString()
        Dim TmpBInvoice As GBasic.GBBoolean = New GBasic.GBBoolean()
        Dim TmpBInvoiceTrue As GBasic.GBBoolean = New GBasic.GBBoolean()

        TmpBInvoice.Value = False
        TmpBInvoiceTrue.Value = True

        OK = True
        If GroupCode.Value <> "" Then
            '---- Estraggo la lista dei tickets nel gruppo 
            SO = " SELECT Group_Code,Ticket_Code,Ticket_MinUnit "
            SO = SO & " FROM GroupTicket "
            SO = SO & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
            SO = SO & " AND Group_Type" & GDataGDGlobal_definst.GD.GetGroupTypeCode(GData.GDeclaration.EGroupTypeCode.GroupTicket).VBtoSQLEgal
            SO = SO & " AND Group_Code" & GroupCode.VBtoSQLEgal
            ' Group membership is looked up in the same GroupTicket table as for sales, so one
            ' group applies to both sales and orders.
            OK = GDataGDGlobal_definst.GD.ExecuteQueryWithResult(SO, MyResult, NRecords)
            For i = 0 To NRecords - 1
                oTicket = New GBasic.GBString()
                oTicket.SQLToVB(MyResult.rdoColumns("Group_Code").Value)
                oTickets.Add(oTicket, Trim(MyResult.rdoColumns("Ticket_Code").Value) & Trim(Str(MyResult.rdoColumns("Ticket_MinUnit").Value)))
                MyResult.MoveNext()
            Next
            If Not MyResult Is Nothing Then MyResult.Close()
        End If


        '----- Estraggo la lista dei biglietti 
        SO = "SELECT S.CompanyCode,S.CashState_InternalRef,S.InternalRef,S.TicketCode,S.TicketMinUnit "
        SO = SO & " FROM OrderOperation AS S, CashState as CS "
        SO = SO & " WHERE CS.CompanyCode=S.CompanyCode"
        SO = SO & " AND CS.InternalRef=S.CashState_InternalRef "
        SO = SO & " AND CS.AccountingDate >= " & StartDate.DateTimeVBtoSQL(MDB.BaseType)
        SO = SO & " AND CS.AccountingDate <= " & EndDate.DateTimeVBtoSQL(MDB.BaseType)
        ' Here TicketCompanyCode is compared through VBtoSQLEgal, while the sale version uses "="
        ' with VBtoSQL.
        SO = SO & " AND S.TicketCompanyCode" & CompanyCode.VBtoSQLEgal
        SO = SO & " AND S.ContractCustomerCode IS NOT NULL "
        SO = SO & " AND S.ContractCustomerCompanyCode" & CompanyCode.VBtoSQLEgal
        SO = SO & " AND S.ContractCustomerCode" & ContractCustomerCode.VBtoSQLEgal
        SO = SO & " AND S.BInvoice=" & TmpBInvoice.VBtoSQL(MDB.BaseType)
        If IVouchers <> "" Then
            SO = SO & " AND S.Voucher IN (" & IVouchers & ")"
        End If
        OK = MDB.ExecuteQueryWithResultNoNbr(SO, MyResult1)

        If GCommit Then OK = MDB.BeginTransaction() And OK
        ' Processing stops at the first failed statement, and the EOF test replaces a row count.
        Do While OK AndAlso Not MyResult1.EOF
            If GroupCode.Value <> "" Then
                NumTicket = Trim(MyResult1.rdoColumns("TicketCode").Value) & Trim(Str(MyResult1.rdoColumns("TicketMinUnit").Value))
                oTicket = FindColItem(oTickets, NumTicket)
                If oTicket Is Nothing Then
                    TicketGrp = ""
                Else
                    TicketGrp = oTicket.Value
                End If
            Else
                TicketGrp = ""
            End If

            ' The same group match as the sale version decides whether the order is linked.
            If TicketGrp = GroupCode.Value Then
                SVI = "INSERT INTO OrderOperationInvoice (OrderOperation_CompanyCode,OrderOperation_CashStateRef,"
                SVI = SVI & " OrderOperation_InternalRef,Invoice_CompanyCode,Invoice_Code) VALUES ("
                SVI = SVI & "'" & Trim(MyResult1.rdoColumns("CompanyCode").Value) & "'"
                SVI = SVI & ",'" & Trim(MyResult1.rdoColumns("CashState_InternalRef").Value) & "'"
                SVI = SVI & "," & MyResult1.rdoColumns("InternalRef").Value
                SVI = SVI & "," & CompanyCode.VBtoSQL
                SVI = SVI & "," & ICode.VBtoSQL
                SVI = SVI & " ) "

                If OK Then OK = MDB.ExecuteQuery(SVI)
                ' The flag update runs only if the insert succeeded, matching the order by its
                ' three key columns.
                SVI = "UPDATE OrderOperation SET BInvoice=" & TmpBInvoiceTrue.VBtoSQL(MDB.BaseType)

                If Not IsDBNull(MyResult1.rdoColumns("CompanyCode").Value) Then
                    TmpCompanyCode.Value = Trim(MyResult1.rdoColumns("CompanyCode").Value)
                End If
                SVI = SVI & " WHERE CompanyCode" & TmpCompanyCode.VBtoSQLEgal

                If Not IsDBNull(MyResult1.rdoColumns("CashState_InternalRef").Value) Then
                    TmpCashStateCode.Value = Trim(MyResult1.rdoColumns("CashState_InternalRef").Value)
                End If
                SVI = SVI & " AND CashState_InternalRef" & TmpCashStateCode.VBtoSQLEgal

                SVI = SVI & " AND InternalRef=" & MyResult1.rdoColumns("InternalRef").Value

                If OK Then OK = MDB.ExecuteQuery(SVI)
            End If
            MyResult1.MoveNext()
        Loop
        ' With GCommit, every insert and update made in the loop is ended together according to
        ' OK.
        If GCommit Then MDB.EndTransaction(OK)
        If Not MyResult1 Is Nothing Then MyResult1.Close()

        InvoicingOrderOperation = OK

    End Function

    ''' <summary>
    ''' Reverses InvoicingSaleOperation for one invoice: it first resets BInvoice on every sale
    ''' linked to the invoice, then deletes the links; the order matters because the update finds
    ''' its sales through the link rows.
    ''' </summary>
    Public Function UnInvoicingSaleOperation(CompanyCode As GBasic.GBString, ICode As GBasic.GBString, GCommit As Boolean) As Boolean
        Dim SOI As String
        Dim Ok As Boolean = True
        Dim TmpBInvoice As GBasic.GBBoolean = New GBasic.GBBoolean()

        TmpBInvoice.Value = False

        ' Without GCommit, Ok stays True and each statement commits on its own.
        If GCommit Then Ok = MDB.BeginTransaction()
        SOI = ""
        ' The UPDATE head depends on the driver: the SQLNativeClient branch names both tables in
        ' the UPDATE, while the OleDB branch uses UPDATE ... FROM; both share the WHERE built
        ' below.
        Select Case MDB.BaseType
            Case GBasic.GDeclaration.EDBDriverType.SQLNativeClient
                SOI = "UPDATE SaleOperation,SaleOperationInvoice SET BInvoice=" & TmpBInvoice.VBtoSQL(MDB.BaseType)
            Case GBasic.GDeclaration.EDBDriverType.OleDB
                SOI = "UPDATE SaleOperation"
                SOI = SOI & " SET BInvoice=" & TmpBInvoice.VBtoSQL(MDB.BaseType)
                SOI = SOI & " FROM SaleOperationInvoice"
        End Select
        ' Joins each sale to its link row on the three key columns, limited to links of this
        ' invoice.
        SOI = SOI & " WHERE SaleOperation.CompanyCode=SaleOperationInvoice.SaleOperation_CompanyCode"
        SOI = SOI & " AND SaleOperation.CashState_InternalRef=SaleOperationInvoice.SaleOperation_CashStateRef"
        SOI = SOI & " AND SaleOperation.InternalRef=SaleOperationInvoice.SaleOperation_InternalRef"
        SOI = SOI & " AND SaleOperationInvoice.Invoice_CompanyCode " & CompanyCode.VBtoSQLEgal
        SOI = SOI & " AND SaleOperationInvoice.Invoice_Code " & ICode.VBtoSQLEgal
        If Ok Then Ok = MDB.ExecuteQuery(SOI)

        ' The links are deleted only after the flag reset succeeded, so a failed update leaves the
        ' links in place for a retry.
        If Ok Then
            SOI = "DELETE FROM SaleOperationInvoice"
            SOI = SOI & " WHERE SaleOperationInvoice.Invoice_CompanyCode" & CompanyCode.VBtoSQLEgal
            SOI = SOI & " AND SaleOperationInvoice.Invoice_Code" & ICode.VBtoSQLEgal
            Ok = MDB.ExecuteQuery(SOI)
        End If

        ' Both statements end together according to Ok.
        If GCommit Then MDB.EndTransaction(Ok)

        UnInvoicingSaleOperation = Ok

    End Function

    ''' <summary>
    ''' Mirrors UnInvoicingSaleOperation over OrderOperation and OrderOperationInvoice: it clears
    ''' BInvoice on the linked orders first, then deletes the links.
    ''' </summary>
    Public Function UnInvoicingOrderOperation(CompanyCode As GBasic.GBString, ICode As GBasic.GBString, GCommit As Boolean) As Boolean
        Dim SOI As String
        Dim Ok As Boolean = True
        Dim TmpBInvoice As GBasic.GBBoolean = New GBasic.GBBoolean()

        TmpBInvoice.Value = False
        ' Ok takes only the BeginTransaction result here; a failed begin skips both statements.
        If GCommit Then Ok = MDB.BeginTransaction()
        SOI = ""
        ' Same driver-dependent UPDATE head as the sale version.
        Select Case MDB.BaseType
            Case GBasic.GDeclaration.EDBDriverType.SQLNativeClient
                SOI = "UPDATE OrderOperation,OrderOperationInvoice SET BInvoice=" & TmpBInvoice.VBtoSQL(MDB.BaseType)
            Case GBasic.GDeclaration.EDBDriverType.OleDB
                SOI = "UPDATE OrderOperation"
                SOI = SOI & " SET BInvoice=" & TmpBInvoice.VBtoSQL(MDB.BaseType)
                SOI = SOI & " FROM OrderOperationInvoice"
        End Select
        SOI = SOI & " WHERE OrderOperation.CompanyCode=OrderOperationInvoice.OrderOperation_CompanyCode"
        SOI = SOI & " AND OrderOperation.CashState_InternalRef=OrderOperationInvoice.OrderOperation_CashStateRef "
        SOI = SOI & " AND OrderOperation.InternalRef=OrderOperationInvoice.OrderOperation_InternalRef "
        SOI = SOI & " AND OrderOperationInvoice.Invoice_CompanyCode" & CompanyCode.VBtoSQLEgal
        SOI = SOI & " AND OrderOperationInvoice.Invoice_Code" & ICode.VBtoSQLEgal
        If Ok Then Ok = MDB.ExecuteQuery(SOI)

        ' The delete runs only if the flag reset succeeded, because the reset locates its orders
        ' through the rows this delete removes.
        If Ok Then
            SOI = "DELETE FROM OrderOperationInvoice"
            SOI = SOI & " WHERE OrderOperationInvoice.Invoice_CompanyCode" & CompanyCode.VBtoSQLEgal
            SOI = SOI & " AND OrderOperationInvoice.Invoice_Code" & ICode.VBtoSQLEgal
            Ok = MDB.ExecuteQuery(SOI)
        End If

        ' Ends the transaction according to Ok, covering both the reset and the delete.
        If GCommit Then MDB.EndTransaction(Ok)

        UnInvoicingOrderOperation = Ok

    End Function

End Class
