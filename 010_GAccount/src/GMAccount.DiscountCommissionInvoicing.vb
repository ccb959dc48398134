Imports GGlobal
Imports GBasic
Imports GData

Partial Public Class GMAccount

    ''' <summary>
    ''' Marks contract-customer sale operations up to EndDate as covered by invoice ICode. Each
    ''' selected row that passes the group and contract checks gets a link row in
    ''' SaleOperationDiscountInvoice and has its BDiscount flag set. Returns False if the operation
    ''' query fails; otherwise it returns the combined outcome of the transaction start (when
    ''' GCommit is True) and every write attempted.
    ''' </summary>
    Public Function InvoicingDiscountSaleOperation(ByVal CompanyCode As GBasic.GBString, ByVal ICode As GBasic.GBString, _
                                                   ByVal EndDate As GBasic.GBDate, ByVal GroupCode As GBasic.GBString, _
                                                   ByVal ContractCustomerCode As GBasic.GBString, ByVal IVouchers As String, _
                                                   ByVal GCommit As Boolean) As Boolean
        ' Lcol maps a ticket key (trimmed ticket code followed by trimmed minimum unit) to its
        ' group code. It stays empty when no GroupCode is given.
        Dim Lcol As New Collection
        Dim ContractCustomer As New GData.GContractCustomer
        Dim MRs As GMDBResultSet = Nothing
        Dim Rs As GMDBResultSet = Nothing
        Dim DateSA As New GBasic.GBDate
        Dim GroupCodeSA As String
        Dim Contract As GDCBlock.GContract = Nothing
        Dim GInformation As GBasic.GBString
        Dim SQL As String
        Dim i As Integer
        Dim CompanyCodeSA As New GBasic.GBString
        Dim CashState_InternalRefSA As New GBasic.GBString
        Dim Result As Boolean
        ' These wrappers let VBtoSQL render the BDiscount flag literal for the current
        ' MDB.BaseType, so it is not written out by hand.
        Dim BTrue As New GBasic.GBBoolean
        Dim BFalse As New GBasic.GBBoolean
        BFalse.Value = False
        BTrue.Value = True
        Result = True
        'If GroupCode is requested then
        'Load Collection of Tickets assigned to this group
        If GroupCode.Value <> "" Then
            ' Only tickets of the ticket group type that belong to the requested group are loaded.
            ' Because of that, being present in Lcol is what the later group test really checks.
            SQL = " SELECT Group_Code,Ticket_Code,Ticket_MinUnit "
            SQL = SQL & " FROM GroupTicket "
            SQL = SQL & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
            SQL = SQL & " AND Group_Type" & UpgradeSupport.GDataGDGlobal_definst.GD.GetGroupTypeCode(GData.GDeclaration.EGroupTypeCode.ETypeTicket).VBtoSQLEgal
            SQL = SQL & " AND Group_Code" & GroupCode.VBtoSQLEgal
            ' i comes back holding the number of rows read, and the loop below reuses it as its
            ' own counter.
            Result = UpgradeSupport.GDataGDGlobal_definst.GD.ExecuteQueryWithResult(SQL, MRs, i)
            ' The upper bound i - 1 is evaluated once, before i is reset to 0. With 3 rows the
            ' loop runs for i = 0, 1, 2; with 0 rows it does not run at all.
            For i = 0 To i - 1
                GInformation = New GBasic.GBString
                GInformation.SQLToVB(MRs.rdoColumns("Group_Code").Value)
                ' Str puts a leading space before a non-negative number, so Trim is needed: ticket
                ' "T01 " with minimum unit 5 gives key "T015". The operation loop builds keys the
                ' same way, so both places must stay in step. Collection.Add raises an error if
                ' two rows produce the same key.
                Lcol.Add(Item:=GInformation, Key:=Trim(MRs.rdoColumns("Ticket_Code").Value) & Trim(Str(MRs.rdoColumns("Ticket_MinUnit").Value)))
                MRs.MoveNext()
            Next i
            If Not MRs Is Nothing Then
                MRs.Close()
                MRs = Nothing
            End If
        End If
        ' Contract keeps its initial Nothing unless both the contract customer and its contract
        ' are found. InitContractGroupAndCalendar runs only when both lookups succeed.
        Result = UpgradeSupport.GDataGDGlobal_definst.GD.FindContractCustomer(CompanyCode, ContractCustomerCode, _
                                         ContractCustomer)
        If Result = True Then
            Result = UpgradeSupport.GDataGDGlobal_definst.GD.GDCB.FindContract(ContractCustomer.Contract_CompanyCode, ContractCustomer.Contract_Code, Contract)
        End If
        If Result = True Then InitContractGroupAndCalendar(Contract)
        'Do a select for seeing the sale operations of the indicated contract customer
        SQL = "SELECT S.CompanyCode,S.CashState_InternalRef,S.InternalRef,S.TicketCode,S.TicketMinUnit,CS.AccountingDate "
        SQL = SQL & " FROM SaleOperation AS S, CashState as CS "
        SQL = SQL & " WHERE CS.CompanyCode=S.CompanyCode"
        SQL = SQL & " AND CS.InternalRef=S.CashState_InternalRef "
        SQL = SQL & " AND CS.AccountingDate <= " & EndDate.DateTimeVBtoSQL(MDB.BaseType)
        SQL = SQL & " AND S.TicketCompanyCode" & CompanyCode.VBtoSQLEgal()
        SQL = SQL & " AND S.ContractCustomerCode IS NOT NULL "
        SQL = SQL & " AND S.ContractCustomerCompanyCode" & CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND S.ContractCustomerCode" & ContractCustomerCode.VBtoSQLEgal
        ' Only operations whose flag is still False are selected. The update further down sets the
        ' flag, and that is what keeps a later run from picking the same operations again.
        SQL = SQL & " AND S.BDiscount=" & BFalse.VBtoSQL(MDB.BaseType)
        ' IVouchers is placed into the IN list exactly as given, so the caller must pass a ready
        ' comma-separated SQL value list. An empty string drops the voucher filter.
        If IVouchers <> "" Then SQL = SQL & " AND S.Voucher IN (" & IVouchers & ")"
        Result = MDB.ExecuteQueryWithResultNoNbr(SQL, Rs)
        ' If the query fails, nothing has been written and no transaction is open, so the method
        ' can return at once. Otherwise the transaction start replaces Result when GCommit is
        ' True; when GCommit is False, no transaction is begun or ended here.
        If Result = False Then
            If Not Rs Is Nothing Then Rs.Close()
            InvoicingDiscountSaleOperation = False
            Exit Function
        End If
        'If GCommit then
        If GCommit Then Result = MDB.BeginTransaction()
        'for every sale operation
        While Not Rs.EOF
            'Validate that the group of the ticket is the correct one
            If GroupCode.Value <> "" Then
                ' When FindColItem returns Nothing, the ticket is treated as outside the group and
                ' gets an empty group code, which cannot equal a non-empty GroupCode.
                GInformation = CType(FindColItem(Lcol, Trim(Rs.rdoColumns("TicketCode").Value) & Trim(Str(Rs.rdoColumns("TicketMinUnit").Value))), GBasic.GBString)
                If GInformation Is Nothing Then
                    GroupCodeSA = ""
                Else
                    GroupCodeSA = GInformation.Value
                End If
            Else
                ' With no group requested, both sides of the later comparison are empty, so every
                ' row passes the group test.
                GroupCodeSA = ""
            End If
            'AccountingDate
            DateSA.Value = CType(Rs.rdoColumns("AccountingDate").Value, Date)
            'For each one of the found operations
            'The discount should be invoiced
            If (GroupCodeSA = GroupCode.Value) And ValidateDateAndTicket(Contract, DateSA, _
                                                                         Trim(Rs.rdoColumns("TicketCode").Value), _
                                                                         Trim(Str(Rs.rdoColumns("TicketMinUnit").Value))) Then
                ' Reached only when the group codes match and ValidateDateAndTicket accepts the
                ' row's accounting date and ticket. Because And does not short-circuit, the
                ' validation runs for every row, even one that already failed the group test. The
                ' link row takes its operation key from the current row and its invoice key from
                ' CompanyCode and ICode.
                SQL = "INSERT INTO SaleOperationDiscountInvoice (SaleOperation_CompanyCode,SaleOperation_CashStateRef,"
                SQL = SQL & " SaleOperation_InternalRef,Invoice_CompanyCode,Invoice_Code) VALUES ("
                SQL = SQL & "'" & Trim(Rs.rdoColumns("CompanyCode").Value) & "'"
                SQL = SQL & ",'" & Trim(Rs.rdoColumns("CashState_InternalRef").Value) & "'"
                SQL = SQL & "," & Rs.rdoColumns("InternalRef").Value
                SQL = SQL & "," & CompanyCode.VBtoSQL
                SQL = SQL & "," & ICode.VBtoSQL
                SQL = SQL & " ) "
                ' Once any step has returned False, Result stays False and every later write is
                ' skipped, although the loop still reads the remaining rows.
                If Result = True Then Result = MDB.ExecuteQuery(SQL)
                'Change the flag of Bdiscount to true for avoiding double invoicing
                SQL = "UPDATE SaleOperation SET BDiscount=" & BTrue.VBtoSQL(MDB.BaseType)
                ' CompanyCodeSA and CashState_InternalRefSA are declared outside the loop and are
                ' overwritten only by non-null column values.
                If Not IsDBNull(Rs.rdoColumns("CompanyCode").Value) Then
                    CompanyCodeSA.Value = Trim(Rs.rdoColumns("CompanyCode").Value)
                End If
                SQL = SQL & " WHERE CompanyCode" & CompanyCodeSA.VBtoSQLEgal
                If Not IsDBNull(Rs.rdoColumns("CashState_InternalRef").Value) Then
                    CashState_InternalRefSA.Value = Trim(Rs.rdoColumns("CashState_InternalRef").Value)
                End If
                SQL = SQL & " AND CashState_InternalRef" & CashState_InternalRefSA.VBtoSQLEgal
                ' InternalRef, together with the company and cash state reference, picks out the
                ' operation that was just linked.
                SQL = SQL & " AND InternalRef=" & Rs.rdoColumns("InternalRef").Value
                If Result = True Then Result = MDB.ExecuteQuery(SQL)
            End If
            Rs.MoveNext()
        End While
        ' EndTransaction receives the combined outcome of the transaction start and all writes
        ' made in the loop.
        If GCommit Then Call MDB.EndTransaction(Result)
        If Not Rs Is Nothing Then
            Rs.Close()
            Rs = Nothing
        End If
        ' The same combined Result is returned whether or not GCommit was set.
        InvoicingDiscountSaleOperation = Result
    End Function

    ''' <summary>
    ''' Follows the same flow as InvoicingDiscountSaleOperation, applied to OrderOperation.
    ''' Qualifying order operations are linked to invoice ICode in OrderOperationDiscountInvoice,
    ''' and their own BDiscount flag is set.
    ''' </summary>
    Public Function InvoicingDiscountOrderOperation(ByVal CompanyCode As GBasic.GBString, ByVal ICode As GBasic.GBString, _
                                                  ByVal EndDate As GBasic.GBDate, ByVal GroupCode As GBasic.GBString, _
                                                  ByVal ContractCustomerCode As GBasic.GBString, ByVal IVouchers As String, _
                                                   ByVal GCommit As Boolean) As Boolean
        ' This holds the same ticket-key to group-code map as in the sale method, filled only when
        ' GroupCode is not empty.
        Dim Lcol As New Collection
        Dim ContractCustomer As New GData.GContractCustomer
        Dim MRs As GMDBResultSet = Nothing
        Dim Rs As GMDBResultSet = Nothing
        Dim CodeOP As New GBasic.GBString
        Dim DateSA As New GBasic.GBDate
        Dim GroupCodeSA As String
        Dim Contract As GDCBlock.GContract = Nothing
        Dim GInformation As GBasic.GBString
        Dim SQL As String
        Dim i As Integer
        Dim CompanyCodeSA As New GBasic.GBString
        Dim CashState_InternalRefSA As New GBasic.GBString
        Dim Result As Boolean
        Dim BTrue As New GBasic.GBBoolean
        Dim BFalse As New GBasic.GBBoolean
        BFalse.Value = False
        BTrue.Value = True
        Result = True
        'If GroupCode is requested then
        'Load Collection of Tickets assigned to this group
        If GroupCode.Value <> "" Then
            SQL = " SELECT Group_Code,Ticket_Code,Ticket_MinUnit "
            SQL = SQL & " FROM GroupTicket "
            SQL = SQL & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
            SQL = SQL & " AND Group_Type" & UpgradeSupport.GDataGDGlobal_definst.GD.GetGroupTypeCode(GData.GDeclaration.EGroupTypeCode.ETypeTicket).VBtoSQLEgal
            SQL = SQL & " AND Group_Code" & GroupCode.VBtoSQLEgal
            Result = UpgradeSupport.GDataGDGlobal_definst.GD.ExecuteQueryWithResult(SQL, MRs, i)
            ' The bound is fixed from the row count before i restarts at 0, so each fetched
            ' GroupTicket row is read exactly once.
            For i = 0 To i - 1
                GInformation = New GBasic.GBString
                GInformation.SQLToVB(MRs.rdoColumns("Group_Code").Value)
                ' Keys must be built the same way as in the operation loop below, or no ticket
                ' will ever be found in the group.
                Lcol.Add(Item:=GInformation, Key:=Trim(MRs.rdoColumns("Ticket_Code").Value) & Trim(Str(MRs.rdoColumns("Ticket_MinUnit").Value)))
                MRs.MoveNext()
            Next i
            If Not MRs Is Nothing Then
                MRs.Close()
                MRs = Nothing
            End If
        End If
        Result = UpgradeSupport.GDataGDGlobal_definst.GD.FindContractCustomer(CompanyCode, ContractCustomerCode, _
                                         ContractCustomer)
        If Result = True Then
            Result = UpgradeSupport.GDataGDGlobal_definst.GD.GDCB.FindContract(ContractCustomer.Contract_CompanyCode, ContractCustomer.Contract_Code, Contract)
        End If
        ' Contract stays Nothing when either lookup fails, and it is still passed to
        ' ValidateDateAndTicket for each row.
        If Result = True Then InitContractGroupAndCalendar(Contract)
        'Do a select for seeing the order operations of the indicated contract customer
        SQL = "SELECT S.CompanyCode,S.CashState_InternalRef,S.InternalRef,S.TicketCode,"
        SQL = SQL & "S.TicketMinUnit,CS.AccountingDate "
        ' This reads OrderOperation rows, but the date still comes from the joined CashState row,
        ' inclusive of EndDate.
        SQL = SQL & " FROM OrderOperation AS S, CashState as CS "
        SQL = SQL & " WHERE CS.CompanyCode=S.CompanyCode"
        SQL = SQL & " AND CS.InternalRef=S.CashState_InternalRef "
        SQL = SQL & " AND CS.AccountingDate <= " & EndDate.DateTimeVBtoSQL(MDB.BaseType)
        SQL = SQL & " AND S.TicketCompanyCode" & CompanyCode.VBtoSQLEgal()
        SQL = SQL & " AND S.ContractCustomerCode IS NOT NULL "
        SQL = SQL & " AND S.ContractCustomerCompanyCode" & CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND S.ContractCustomerCode" & ContractCustomerCode.VBtoSQLEgal
        SQL = SQL & " AND S.BDiscount=" & BFalse.VBtoSQL(MDB.BaseType)
        ' An empty IVouchers means every voucher qualifies. Otherwise the text becomes the body of
        ' the IN list unchanged.
        If IVouchers <> "" Then SQL = SQL & " AND S.Voucher IN (" & IVouchers & ")"
        Result = MDB.ExecuteQueryWithResultNoNbr(SQL, Rs)
        If Result = False Then
            If Not Rs Is Nothing Then Rs.Close()
            InvoicingDiscountOrderOperation = False
            Exit Function
        End If
        'If GCommit then
        If GCommit Then Result = MDB.BeginTransaction()
        'for every order operation
        While Not Rs.EOF
            'Validate that the group of the ticket is the correct one
            If GroupCode.Value <> "" Then
                ' Rows whose ticket is not in Lcol get an empty group code and are skipped
                ' whenever a group was requested.
                GInformation = CType(FindColItem(Lcol, Trim(Rs.rdoColumns("TicketCode").Value) & Trim(Str(Rs.rdoColumns("TicketMinUnit").Value))), GBasic.GBString)
                If GInformation Is Nothing Then
                    GroupCodeSA = ""
                Else
                    GroupCodeSA = GInformation.Value
                End If
            Else
                GroupCodeSA = ""
            End If
            'AccountingDate
            DateSA.Value = CType(Rs.rdoColumns("AccountingDate").Value, Date)
            'For each one of the found operations
            'The discount should be invoiced
            If (GroupCodeSA = GroupCode.Value) And ValidateDateAndTicket(Contract, DateSA, _
                                                                         Trim(Rs.rdoColumns("TicketCode").Value), _
                                                                         Trim(Str(Rs.rdoColumns("TicketMinUnit").Value))) Then
                ' The link row pairs the order operation's company, cash state reference and
                ' InternalRef with CompanyCode and ICode.
                SQL = "INSERT INTO OrderOperationDiscountInvoice (OrderOperation_CompanyCode,OrderOperation_CashStateRef,"
                SQL = SQL & " OrderOperation_InternalRef,Invoice_CompanyCode,Invoice_Code) VALUES ("
                SQL = SQL & "'" & Trim(Rs.rdoColumns("CompanyCode").Value) & "'"
                SQL = SQL & ",'" & Trim(Rs.rdoColumns("CashState_InternalRef").Value) & "'"
                SQL = SQL & "," & Rs.rdoColumns("InternalRef").Value
                SQL = SQL & "," & CompanyCode.VBtoSQL
                SQL = SQL & "," & ICode.VBtoSQL
                SQL = SQL & " ) "
                If Result = True Then Result = MDB.ExecuteQuery(SQL)
                'Change the flag of Bdiscount to true for avoiding double invoicing
                SQL = "UPDATE OrderOperation SET BDiscount=" & BTrue.VBtoSQL(MDB.BaseType)
                ' The update targets the same row by company, cash state reference and
                ' InternalRef, so OrderOperation's flag excludes it from the next run of this
                ' method.
                If Not IsDBNull(Rs.rdoColumns("CompanyCode").Value) Then
                    CompanyCodeSA.Value = Trim(Rs.rdoColumns("CompanyCode").Value)
                End If
                SQL = SQL & " WHERE CompanyCode" & CompanyCodeSA.VBtoSQLEgal
                If Not IsDBNull(Rs.rdoColumns("CashState_InternalRef").Value) Then
                    CashState_InternalRefSA.Value = Trim(Rs.rdoColumns("CashState_InternalRef").Value)
                End If
                SQL = SQL & " AND CashState_InternalRef" & CashState_InternalRefSA.VBtoSQLEgal
                SQL = SQL & " AND InternalRef=" & Rs.rdoColumns("InternalRef").Value
                If Result = True Then Result = MDB.ExecuteQuery(SQL)
            End If
            Rs.MoveNext()
        End While
        ' With GCommit set, the whole run is handed to EndTransaction with the final Result.
        If GCommit Then Call MDB.EndTransaction(Result)
        If Not Rs Is Nothing Then
            Rs.Close()
            Rs = Nothing
        End If
        InvoicingDiscountOrderOperation = Result
    End Function


    ''' <summary>
    ''' Works like the discount sale method, but checks rows against a commission contract with
    ''' ValidateDateAndTicketCom, which also receives each row's PriceGroupCode. It writes to the
    ''' same SaleOperationDiscountInvoice table and the same BDiscount flag, so a sale operation
    ''' taken by either method is excluded from later runs of both.
    ''' </summary>
    Public Function InvoicingCommissionSaleOperation(ByVal CompanyCode As GBasic.GBString, ByVal ICode As GBasic.GBString, _
                                                    ByVal EndDate As GBasic.GBDate, ByVal GroupCode As GBasic.GBString, _
                                                    ByVal ContractCustomerCode As GBasic.GBString, ByVal IVouchers As String, _
                                                   ByVal GCommit As Boolean) As Boolean
        Dim Lcol As New Collection
        Dim ContractCustomer As New GData.GContractCustomer
        Dim MRs As GMDBResultSet = Nothing
        Dim Rs As GMDBResultSet = Nothing
        Dim DateSA As New GBasic.GBDate
        Dim GroupCodeSA As String
        ' The commission contract type comes from GDCComm, not the GDCBlock contract used by the
        ' discount methods.
        Dim Contract As GDCComm.GContract = Nothing
        Dim PriceGroupCodeSA As String
        Dim GInformation As GBasic.GBString
        Dim SQL As String
        Dim i As Integer
        Dim CompanyCodeSA As New GBasic.GBString
        Dim CashState_InternalRefSA As New GBasic.GBString
        Dim Result As Boolean
        Dim BTrue As New GBasic.GBBoolean
        Dim BFalse As New GBasic.GBBoolean
        BFalse.Value = False
        BTrue.Value = True
        Result = True
        'If GroupCode is requested then
        'Load Collection of Tickets assigned to this group
        If GroupCode.Value <> "" Then
            SQL = " SELECT Group_Code,Ticket_Code,Ticket_MinUnit "
            SQL = SQL & " FROM GroupTicket "
            SQL = SQL & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
            SQL = SQL & " AND Group_Type" & UpgradeSupport.GDataGDGlobal_definst.GD.GetGroupTypeCode(GData.GDeclaration.EGroupTypeCode.ETypeTicket).VBtoSQLEgal
            SQL = SQL & " AND Group_Code" & GroupCode.VBtoSQLEgal
            Result = UpgradeSupport.GDataGDGlobal_definst.GD.ExecuteQueryWithResult(SQL, MRs, i)
            ' With a row count of 0 the loop body never runs and Lcol stays empty, so no operation
            ' passes a requested group.
            For i = 0 To i - 1
                GInformation = New GBasic.GBString
                GInformation.SQLToVB(MRs.rdoColumns("Group_Code").Value)
                Lcol.Add(Item:=GInformation, Key:=Trim(MRs.rdoColumns("Ticket_Code").Value) & Trim(Str(MRs.rdoColumns("Ticket_MinUnit").Value)))
                MRs.MoveNext()
            Next i
            If Not MRs Is Nothing Then
                MRs.Close()
                MRs = Nothing
            End If
        End If
        Result = UpgradeSupport.GDataGDGlobal_definst.GD.FindContractCustomer(CompanyCode, ContractCustomerCode, _
                                         ContractCustomer)
        If Result = True Then
            Result = UpgradeSupport.GDataGDGlobal_definst.GD.GDCComm.FindContract(ContractCustomer.Contract_CompanyCode, ContractCustomer.Contract_Code, Contract)
        End If
        ' InitContractPriceGroupAndTGroup takes the place of the group-and-calendar setup used by
        ' the discount methods.
        If Result = True Then InitContractPriceGroupAndTGroup(Contract)
        'Do a select for seeing the sale operations of the indicated contract customer
        SQL = "SELECT S.CompanyCode,S.CashState_InternalRef,S.InternalRef,S.TicketCode,"
        ' PriceGroupCode is selected in addition to the discount columns, because the commission
        ' check needs it.
        SQL = SQL & "S.TicketMinUnit,CS.AccountingDate,S.PriceGroupCode"
        SQL = SQL & " FROM SaleOperation AS S, CashState as CS "
        SQL = SQL & " WHERE CS.CompanyCode=S.CompanyCode"
        SQL = SQL & " AND CS.InternalRef=S.CashState_InternalRef "
        SQL = SQL & " AND CS.AccountingDate <= " & EndDate.DateTimeVBtoSQL(MDB.BaseType)
        SQL = SQL & " AND S.TicketCompanyCode" & CompanyCode.VBtoSQLEgal()
        SQL = SQL & " AND S.ContractCustomerCode IS NOT NULL "
        SQL = SQL & " AND S.ContractCustomerCompanyCode" & CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND S.ContractCustomerCode" & ContractCustomerCode.VBtoSQLEgal
        SQL = SQL & " AND S.BDiscount=" & BFalse.VBtoSQL(MDB.BaseType)
        If IVouchers <> "" Then SQL = SQL & " AND S.Voucher IN (" & IVouchers & ")"
        ' Unlike the discount methods, the query runs only when both contract lookups succeeded. A
        ' failed lookup therefore returns False before any transaction is started or any row is
        ' written.
        If Result = True Then Result = MDB.ExecuteQueryWithResultNoNbr(SQL, Rs)
        If Result = False Then
            If Not Rs Is Nothing Then Rs.Close()
            InvoicingCommissionSaleOperation = False
            Exit Function
        End If
        'If GCommit then
        If GCommit Then Result = MDB.BeginTransaction()
        ' Rows are read forward once; MoveNext at the end of the body is the only advance, so it
        ' must run on every path.
        While Not Rs.EOF
            'Validate that the group of the ticket is the correct one
            If GroupCode.Value <> "" Then
                GInformation = CType(FindColItem(Lcol, Trim(Rs.rdoColumns("TicketCode").Value) & Trim(Str(Rs.rdoColumns("TicketMinUnit").Value))), GBasic.GBString)
                If GInformation Is Nothing Then
                    GroupCodeSA = ""
                Else
                    GroupCodeSA = GInformation.Value
                End If
            Else
                GroupCodeSA = ""
            End If
            'AccountingDate
            DateSA.Value = CType(Rs.rdoColumns("AccountingDate").Value, Date)
            ' The price group code is trimmed like the ticket fields before it is passed to
            ' ValidateDateAndTicketCom.
            PriceGroupCodeSA = Trim(Rs.rdoColumns("PriceGroupCode").Value)
            'For each one of the found operations
            'The discount should be invoiced
            If (GroupCodeSA = GroupCode.Value) And ValidateDateAndTicketCom(Contract, DateSA, _
                                                                         Trim(Rs.rdoColumns("TicketCode").Value), _
                                                                         Trim(Str(Rs.rdoColumns("TicketMinUnit").Value)), _
                                                                         PriceGroupCodeSA) Then
                ' Commission invoicing uses the same sale-operation link table as discount
                ' invoicing, keyed by the operation and by CompanyCode and ICode.
                SQL = "INSERT INTO SaleOperationDiscountInvoice (SaleOperation_CompanyCode,SaleOperation_CashStateRef,"
                SQL = SQL & " SaleOperation_InternalRef,Invoice_CompanyCode,Invoice_Code) VALUES ("
                SQL = SQL & "'" & Trim(Rs.rdoColumns("CompanyCode").Value) & "'"
                SQL = SQL & ",'" & Trim(Rs.rdoColumns("CashState_InternalRef").Value) & "'"
                SQL = SQL & "," & Rs.rdoColumns("InternalRef").Value
                SQL = SQL & "," & CompanyCode.VBtoSQL
                SQL = SQL & "," & ICode.VBtoSQL
                SQL = SQL & " ) "
                ' A failure in the transaction start or any earlier write leaves Result False and
                ' skips this insert.
                If Result = True Then Result = MDB.ExecuteQuery(SQL)
                'Change the flag of Bdiscount to true for avoiding double invoicing
                SQL = "UPDATE SaleOperation SET BDiscount=" & BTrue.VBtoSQL(MDB.BaseType)
                If Not IsDBNull(Rs.rdoColumns("CompanyCode").Value) Then
                    CompanyCodeSA.Value = Trim(Rs.rdoColumns("CompanyCode").Value)
                End If
                ' The row's own company code is used here, which can differ from the CompanyCode
                ' used for the invoice key.
                SQL = SQL & " WHERE CompanyCode" & CompanyCodeSA.VBtoSQLEgal
                If Not IsDBNull(Rs.rdoColumns("CashState_InternalRef").Value) Then
                    CashState_InternalRefSA.Value = Trim(Rs.rdoColumns("CashState_InternalRef").Value)
                End If
                SQL = SQL & " AND CashState_InternalRef" & CashState_InternalRefSA.VBtoSQLEgal
                SQL = SQL & " AND InternalRef=" & Rs.rdoColumns("InternalRef").Value
                ' Setting BDiscount here is what drops this operation from the BDiscount = False
                ' selection in all three methods' sale-operation queries.
                If Result = True Then Result = MDB.ExecuteQuery(SQL)
            End If
            Rs.MoveNext()
        End While
        ' EndTransaction runs only when this method began the transaction, and it receives the
        ' final Result.
        If GCommit Then Call MDB.EndTransaction(Result)
        If Not Rs Is Nothing Then
            Rs.Close()
            Rs = Nothing
        End If
        ' Returns True only if the query, the transaction start when requested, and every insert
        ' and update all succeeded.
        InvoicingCommissionSaleOperation = Result

    End Function

End Class
