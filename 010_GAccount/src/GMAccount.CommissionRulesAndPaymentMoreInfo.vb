Option Strict Off
Option Explicit On

Imports GBasic
Imports GData
Imports GDCBlock
Imports GDCComm
Imports GDevice
Imports GSale
Partial Public Class GMAccount

#Region "Declarations"

    'Line Operations

#End Region

#Region "Invoicing"

    ''' <summary>
    ''' Marks the contract customer's order operations, up to EndDate, as billed on invoice ICode.
    ''' It first loads the commission group's tickets and the contract's rules, using
    ''' InitContractPriceGroupAndTGroup. It then selects the operations not yet billed. Each
    ''' operation that passes both the group test and ValidateDateAndTicketCom gets a link row in
    ''' OrderOperationDiscountInvoice, and its BDiscount flag is set.
    ''' UnInvoicingDiscountOrderOperation undoes this. Returns False when the contract lookup or the
    ''' selection fails; otherwise it returns the outcome of the writes.
    ''' </summary>
    Public Function InvoicingCommissionOrderOperation(ByVal CompanyCode As GBasic.GBString, ByVal ICode As GBasic.GBString, ByVal EndDate As GBasic.GBDate, ByVal GroupCode As GBasic.GBString, ByVal ContractCustomerCode As GBasic.GBString, ByVal IVouchers As String, ByVal GCommit As Boolean) As Boolean
        Dim SGroupCode As New Collection
        Dim CU As New GContractCustomer
        Dim RSOO As GMDBResultSet = Nothing
        Dim RSSO As GMDBResultSet = Nothing

        Dim AcceptDateSale As New GBasic.GBDate
        Dim GroupCodeValue As String
        Dim Contract As GDCComm.GContract = Nothing
        Dim PriceGroupCode As String
        Dim Group As GBasic.GBString

        Dim SQL As String
        Dim i As Short
        Dim NbRow As Integer

        Dim CompanyCodeLocate As New GBasic.GBString
        Dim ICodeLocate As New GBasic.GBString

        Dim IsDiscount As New GBBoolean
        Dim IsInvoiced As New GBBoolean

        ' IsDiscount (False) filters the selection to operations not yet billed; IsInvoiced (True)
        ' is written back once an operation is linked, so a rerun with the same arguments will not
        ' select it again.
        IsDiscount.Value = False
        IsInvoiced.Value = True

        Dim Result As Boolean = True

        ' Init the Rules
        If GroupCode.Value <> "" Then
            SQL = " SELECT Group_Code,Ticket_Code,Ticket_MinUnit "
            SQL = SQL & " FROM GroupTicket "
            SQL = SQL & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
            SQL = SQL & " AND Group_Type" & GDataGDGlobal_definst.GD.GetGroupTypeCode(GData.GDeclaration.EGroupTypeCode.Commission).VBtoSQLEgal
            SQL = SQL & " AND Group_Code" & GroupCode.VBtoSQLEgal

            Result = GDataGDGlobal_definst.GD.ExecuteQueryWithResult(SQL, RSOO, NbRow)

            ' NbRow returned by the query is the loop bound, so zero rows leaves SGroupCode empty
            ' and every later group lookup returns Nothing.
            For i = 0 To NbRow - 1
                Group = New GBasic.GBString
                Group.SQLToVB(RSOO.rdoColumns("Group_Code").Value)
                SGroupCode.Add(key:=Trim(CStr(RSOO.rdoColumns("Ticket_Code").Value)) & Trim(Str(RSOO.rdoColumns("Ticket_MinUnit").Value)), Item:=Group)
                RSOO.MoveNext()
            Next
            If TypeOf RSOO Is GMDBResultSet Then RSOO.Close()
        End If

        ' The contract comes from the contract customer's own contract company and code. Only when
        ' both lookups succeed are IContractGroups and PriceGroups reloaded for this contract, and
        ' ValidateDateAndTicketCom reads those two collections.
        Result = GDataGDGlobal_definst.GD.FindContractCustomer(CompanyCode, ContractCustomerCode, CU)
        If Result Then Result = GDataGDGlobal_definst.GD.GDCComm.FindContract(CU.Contract_CompanyCode, CU.Contract_Code, Contract)
        If Result Then
            InitContractPriceGroupAndTGroup(Contract)
        End If

        ' Operations are joined to their cash state so the accounting date, rather than any
        ' operation date, is compared with EndDate. A date equal to EndDate is included.
        SQL = "SELECT S.CompanyCode,S.CashState_InternalRef,S.InternalRef,S.TicketCode,"
        SQL = SQL & "S.TicketMinUnit,CS.AccountingDate,S.PriceGroupCode"
        SQL = SQL & " FROM OrderOperation AS S, CashState as CS "
        SQL = SQL & " WHERE CS.CompanyCode=S.CompanyCode"
        SQL = SQL & " AND CS.InternalRef=S.CashState_InternalRef "
        SQL = SQL & " AND CS.AccountingDate <= " & EndDate.DateTimeVBtoSQL(MDB.BaseType)
        SQL = SQL & " AND S.TicketCompanyCode" & CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND S.ContractCustomerCode IS NOT NULL"
        SQL = SQL & " AND S.ContractCustomerCompanyCode" & CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND S.ContractCustomerCode" & ContractCustomerCode.VBtoSQLEgal
        SQL = SQL & " AND S.BDiscount=" & IsDiscount.VBtoSQL(MDB.BaseType)
        ' IVouchers is placed inside IN (...) exactly as given, so it must already be a
        ' comma-separated list of SQL literals; an empty string drops the voucher filter entirely.
        If IVouchers <> "" Then SQL = SQL & " AND S.Voucher IN (" & IVouchers & ")"

        ' The selection runs only when the contract lookups succeeded. On any failure the method
        ' closes whatever result set exists and returns False before any transaction is opened.
        If Result Then Result = MDB.ExecuteQueryWithResultNoNbr(SQL, RSSO)
        If Not Result Then
            If TypeOf RSSO Is GMDBResultSet Then RSSO.Close()
            Return False
        End If

        If GCommit Then Result = MDB.BeginTransaction()

        Do While Not RSSO.EOF
            ' Group test: if the ticket is missing from the group, GroupCodeValue becomes "",
            ' which cannot equal a non-empty GroupCode, so the row is skipped. If GroupCode itself
            ' is empty, GroupCodeValue is also "", so every row passes this half of the test.
            If GroupCode.Value <> "" Then
                Group = CType(FindColItem(SGroupCode, Trim(CStr(RSSO.rdoColumns("TicketCode").Value)) & Trim(Str(RSSO.rdoColumns("TicketMinUnit").Value))), GBasic.GBString)
                If Group Is Nothing Then
                    GroupCodeValue = ""
                Else
                    GroupCodeValue = Group.Value
                End If
            Else
                GroupCodeValue = ""
            End If
            AcceptDateSale.Value = RSSO.rdoColumns("AccountingDate").Value
            ' The price group code is trimmed, so a blank value reaches ValidateDateAndTicketCom
            ' as "" and skips its price-group check.
            PriceGroupCode = Trim(CStr(RSSO.rdoColumns("PriceGroupCode").Value))

            If (GroupCodeValue = GroupCode.Value) And
                Me.ValidateDateAndTicketCom(Contract,
                                            AcceptDateSale,
                                            Trim(CStr(RSSO.rdoColumns("TicketCode").Value)),
                                            Trim(Str(RSSO.rdoColumns("TicketMinUnit").Value)),
                                            PriceGroupCode) Then
                ' Adds the link from the operation to the invoice. The two text key columns are
                ' escaped by doubling single quotes, and InternalRef is written as a bare number.
                SQL = "INSERT INTO OrderOperationDiscountInvoice (OrderOperation_CompanyCode,OrderOperation_CashStateRef,"
                SQL = SQL & " OrderOperation_InternalRef,Invoice_CompanyCode,Invoice_Code) VALUES ("
                SQL = SQL & "'" & Replace(Trim(CStr(RSSO.rdoColumns("CompanyCode").Value)), "'", "''") & "'"
                SQL = SQL & ",'" & Replace(Trim(CStr(RSSO.rdoColumns("CashState_InternalRef").Value)), "'", "''") & "'"
                SQL = SQL & "," & RSSO.rdoColumns("InternalRef").Value
                SQL = SQL & "," & CompanyCode.VBtoSQL
                SQL = SQL & "," & ICode.VBtoSQL
                SQL = SQL & " ) "
                ' Once a write fails, Result stays False and each later write is skipped, but the
                ' loop still walks the remaining rows to the end.
                If Result Then Result = MDB.ExecuteQuery(SQL)

                SQL = "UPDATE OrderOperation SET BDiscount=" & IsInvoiced.VBtoSQL(MDB.BaseType)

                ' CompanyCodeLocate and ICodeLocate are reused across rows and reassigned only
                ' when the column is not null, so a null column leaves the value from an earlier
                ' row in the WHERE clause.
                If Not IsDBNull(RSSO.rdoColumns("CompanyCode").Value) Then
                    CompanyCodeLocate.Value = Trim(CStr(RSSO.rdoColumns("CompanyCode").Value))
                End If
                SQL = SQL & " WHERE CompanyCode" & CompanyCodeLocate.VBtoSQLEgal

                If Not IsDBNull(RSSO.rdoColumns("CashState_InternalRef").Value) Then
                    ICodeLocate.Value = Trim(CStr(RSSO.rdoColumns("CashState_InternalRef").Value))
                End If
                SQL = SQL & " AND CashState_InternalRef" & ICodeLocate.VBtoSQLEgal
                SQL = SQL & " AND InternalRef=" & RSSO.rdoColumns("InternalRef").Value

                If Result Then Result = MDB.ExecuteQuery(SQL)
            End If

            RSSO.MoveNext()
        Loop
        If GCommit Then MDB.EndTransaction(Result)
        If TypeOf RSSO Is GMDBResultSet Then RSSO.Close()

        Return Result
    End Function

    ''' <summary>
    ''' Reverses the billing of sale operations for invoice ICode. First it resets BDiscount to
    ''' False on every sale operation linked to that invoice, then it deletes the links. The update
    ''' finds its rows through the link table, so deleting the links first would leave nothing to
    ''' reset.
    ''' </summary>
    Public Function UnInvoicingDiscountSaleOperation(ByVal CompanyCode As GBasic.GBString, ByVal ICode As GBasic.GBString, ByVal GCommit As Boolean) As Boolean
        Dim SQL As String = ""
        Dim IsDiscount As New GBBoolean

        IsDiscount.Value = False

        Dim Result As Boolean = True

        If GCommit Then
            Result = MDB.BeginTransaction()
        End If
        ' Access takes the joined table in the UPDATE list, while the server driver uses UPDATE
        ' ... FROM. Both forms share the WHERE join that follows.
        Select Case MDB.BaseType
            Case GBasic.GDeclaration.EDBDriverType.gAccess
                SQL = "UPDATE SaleOperation,SaleOperationDiscountInvoice SET BDiscount=" & IsDiscount.VBtoSQL(MDB.BaseType)
            Case GBasic.GDeclaration.EDBDriverType.gServer
                SQL = "UPDATE SaleOperation"
                SQL = SQL & " SET BDiscount=" & IsDiscount.VBtoSQL(MDB.BaseType)
                SQL = SQL & " FROM SaleOperationDiscountInvoice"
        End Select
        SQL = SQL & " WHERE SaleOperation.CompanyCode=SaleOperationDiscountInvoice.SaleOperation_CompanyCode"
        SQL = SQL & " AND SaleOperation.CashState_InternalRef=SaleOperationDiscountInvoice.SaleOperation_CashStateRef "
        SQL = SQL & " AND SaleOperation.InternalRef=SaleOperationDiscountInvoice.SaleOperation_InternalRef "
        SQL = SQL & " AND SaleOperationDiscountInvoice.Invoice_CompanyCode " & CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND SaleOperationDiscountInvoice.Invoice_Code" & ICode.VBtoSQLEgal

        If Result Then Result = MDB.ExecuteQuery(SQL)

        ' Links are deleted only after the flag reset succeeded, so a failed reset keeps the links
        ' and the operations can still be found for another attempt.
        If Result Then

            SQL = "DELETE FROM SaleOperationDiscountInvoice"
            SQL = SQL & " WHERE SaleOperationDiscountInvoice.Invoice_CompanyCode " & CompanyCode.VBtoSQLEgal
            SQL = SQL & " AND SaleOperationDiscountInvoice.Invoice_Code " & ICode.VBtoSQLEgal

            Result = MDB.ExecuteQuery(SQL)
        End If

        If GCommit Then MDB.EndTransaction(Result)

        Return Result
    End Function

    ''' <summary>
    ''' Undoes InvoicingCommissionOrderOperation for invoice ICode. It clears BDiscount on the
    ''' linked order operations, then deletes their OrderOperationDiscountInvoice rows, in the same
    ''' order and for the same reason as the sale version above.
    ''' </summary>
    Public Function UnInvoicingDiscountOrderOperation(ByVal CompanyCode As GBasic.GBString, ByVal ICode As GBasic.GBString, ByVal GCommit As Boolean) As Boolean
        Dim SQL As String = ""
        Dim IsDiscount As New GBBoolean

        IsDiscount.Value = False

        Dim Result As Boolean = True

        If GCommit Then
            Result = MDB.BeginTransaction()
        End If

        Select Case MDB.BaseType
            Case GBasic.GDeclaration.EDBDriverType.gAccess
                SQL = "UPDATE OrderOperation,OrderOperationDiscountInvoice SET BDiscount=" & IsDiscount.VBtoSQL(MDB.BaseType)
            Case GBasic.GDeclaration.EDBDriverType.gServer
                SQL = "UPDATE OrderOperation"
                SQL = SQL & " SET BDiscount=" & IsDiscount.VBtoSQL(MDB.BaseType)
                SQL = SQL & " FROM OrderOperationDiscountInvoice"
        End Select
        SQL = SQL & " WHERE OrderOperation.CompanyCode=OrderOperationDiscountInvoice.OrderOperation_CompanyCode"
        SQL = SQL & " AND OrderOperation.CashState_InternalRef=OrderOperationDiscountInvoice.OrderOperation_CashStateRef"
        SQL = SQL & " AND OrderOperation.InternalRef=OrderOperationDiscountInvoice.OrderOperation_InternalRef"
        SQL = SQL & " AND OrderOperationDiscountInvoice.Invoice_CompanyCode" & CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND OrderOperationDiscountInvoice.Invoice_Code" & ICode.VBtoSQLEgal

        If Result Then Result = MDB.ExecuteQuery(SQL)

        ' The delete runs only after a successful update, and its outcome becomes the returned
        ' Result.
        If Result Then

            SQL = "DELETE FROM OrderOperationDiscountInvoice"
            SQL = SQL & " WHERE OrderOperationDiscountInvoice.Invoice_CompanyCode " & CompanyCode.VBtoSQLEgal
            SQL = SQL & " AND OrderOperationDiscountInvoice.Invoice_Code" & ICode.VBtoSQLEgal

            Result = MDB.ExecuteQuery(SQL)
        End If

        If GCommit Then MDB.EndTransaction(Result)

        Return Result
    End Function

    Private Sub InitContractGroupAndCalendar(ByRef Contract As GDCBlock.GContract)
        Dim RS As GBasic.GMDBResultSet = Nothing

        Dim SQL As String
        Dim GroupCode As GBasic.GBString

        Dim Result As Boolean = True

        ContractGroup = New Collection

        If Contract.Group_Code.Value <> "" Then
            SQL = " SELECT Group_Code,Ticket_Code,Ticket_MinUnit "
            SQL = SQL & " FROM GroupTicket "
            SQL = SQL & " WHERE CompanyCode" & Contract.Group_CompanyCode.VBtoSQLEgal
            SQL = SQL & " AND Group_Type" & Contract.Group_Type.VBtoSQLEgal
            SQL = SQL & " AND Group_Code" & Contract.Group_Code.VBtoSQLEgal

            Result = GDataGDGlobal_definst.GD.ExecuteQueryWithResultNoNbr(SQL, RS)

            Do While Not RS.EOF
                GroupCode = New GBasic.GBString
                GroupCode.SQLToVB(RS.rdoColumns("Group_Code").Value)
                ContractGroup.Add(GroupCode, Trim(CStr(RS.rdoColumns("Ticket_Code").Value)) & Trim(Str(RS.rdoColumns("Ticket_MinUnit").Value)))
                RS.MoveNext()
            Loop
            If TypeOf RS Is GMDBResultSet Then RS.Close()
        End If

        ' Calendar is always reset to a fresh object. It is filled from FindCalendar only when the
        ' contract names a calendar and the group query did not fail.
        Calendar = Nothing
        Calendar = New GCalendar
        If Result And Contract.Calendar_Code.Value <> "" Then
            Result = GDataGDGlobal_definst.GD.FindCalendar(Contract.Calendar_CompanyCode, Contract.Calendar_Code, Contract.Calendar_Type.Value, Calendar)
        End If

    End Sub

    ''' <summary>
    ''' Accepts every operation when Contract is Nothing. Otherwise the ticket must be in
    ''' ContractGroup when the contract has a group code, and then the date must fall in a period of
    ''' Calendar when the contract has a calendar code. A contract with neither code accepts
    ''' everything.
    ''' </summary>
    Private Function ValidateDateAndTicket(ByVal Contract As GDCBlock.GContract,
                                           ByRef Opdate As GBasic.GBDate,
                                           ByRef TicketCode As String,
                                           ByRef TicketMinUnit As String) As Boolean

        Dim PeriodType As New GData.GPeriodType

        Dim Result As Boolean = True

        If Contract Is Nothing Then Return True

        'Init the contract with the rules
        If Contract.Group_Code.Value <> "" Then
            ' TicketCode and TicketMinUnit must already be trimmed so that their concatenation,
            ' for example "T1" & "2" = "T12", matches the keys built in
            ' InitContractGroupAndCalendar.
            Result = GBasicGBGlobal_definst.GB.ExistColItem(ContractGroup, TicketCode & TicketMinUnit)
        End If

        'test here if the ticket or the opdate are validated
        If Result And Contract.Calendar_Code.Value <> "" Then
            ' PeriodType only receives the matched period; just the success of the lookup decides
            ' the result.
            Result = Calendar.FindPeriodType(Opdate, PeriodType)
        End If

        Return Result
    End Function

    ''' <summary>
    ''' Rebuilds IContractGroups, the tickets of the contract's Incomes group, and PriceGroups, the
    ''' contract's price group codes with PGType 1. ValidateDateAndTicketCom reads both, so they
    ''' always reflect the contract most recently passed here.
    ''' </summary>
    Private Sub InitContractPriceGroupAndTGroup(ByRef Contract As GDCComm.GContract)

        Dim RS As GBasic.GMDBResultSet = Nothing
        Dim RSContract As GBasic.GMDBResultSet = Nothing

        IContractGroups = New Collection

        Dim GroupCode As GBasic.GBString
        Dim SQL As String

        ' With no IGroupTicket_Code, IContractGroups stays empty, and ValidateDateAndTicketCom
        ' then skips the ticket check instead of rejecting every ticket.
        If Contract.IGroupTicket_Code.Value <> "" Then
            SQL = " SELECT Group_Code,Ticket_Code,Ticket_MinUnit "
            SQL = SQL & " FROM GroupTicket"
            SQL = SQL & " WHERE CompanyCode" & Contract.IGroupTicket_CompanyCode.VBtoSQLEgal
            SQL = SQL & " AND Group_Type" & GDataGDGlobal_definst.GD.GetGroupTypeCode(GData.GDeclaration.EGroupTypeCode.Incomes).VBtoSQLEgal
            SQL = SQL & " AND Group_Code" & Contract.IGroupTicket_Code.VBtoSQLEgal

            GDataGDGlobal_definst.GD.ExecuteQueryWithResultNoNbr(SQL, RS)

            Do While Not RS.EOF
                GroupCode = New GBasic.GBString
                GroupCode.SQLToVB(RS.rdoColumns("Group_Code").Value)
                IContractGroups.Add(GroupCode, Trim(CStr(RS.rdoColumns("Ticket_Code").Value)) & Trim(Str(RS.rdoColumns("Ticket_MinUnit").Value)))
                RS.MoveNext()
            Loop
            If TypeOf RS Is GMDBResultSet Then RS.Close()
        End If

        'We are geting the pricegroups for commission (set the field PaymentCode to nothing)
        '           the rule for the payment is to have a previous line in the contract for the pricegroup
        '           - if no line for the pricegoup, we accept the payment,
        '           - if a line for the pricegoup but with nothing ticket or ticket groupcode set to *, we accept the whole commission
        '           - if a line for the pricegoup but with a ticket or a ticketgroupcode then we see all the rules like for SALE
        PriceGroups = New Collection
        ' PriceGroups is keyed by the trimmed price group code, so ValidateDateAndTicketCom tests
        ' membership by code alone. A code repeated for the contract would make Collection.Add
        ' raise an error.
        SQL = " SELECT PriceGroup_Code"
        SQL = SQL & " FROM ContractPriceGroup"
        SQL = SQL & " WHERE CompanyCode" & Contract.CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND Contract_Code" & Contract.Code.VBtoSQLEgal
        SQL = SQL & " AND PGType=" & 1
        Dim NbRow As Integer
        GDataGDGlobal_definst.GD.GDCComm.ExecuteQueryWithResult(SQL, RSContract, NbRow)
        Do While Not RSContract.EOF
            GroupCode = New GBasic.GBString
            GroupCode.SQLToVB(RSContract.rdoColumns("PriceGroup_Code").Value)
            PriceGroups.Add(GroupCode, Trim(CStr(RSContract.rdoColumns("PriceGroup_Code").Value)))
            RSContract.MoveNext()
        Loop
        If TypeOf RSContract Is GMDBResultSet Then RSContract.Close()

    End Sub

    ''' <summary>
    ''' Applies three checks in order, and each runs only if the previous one passed. First, a
    ''' non-empty price group must be one of the contract's PriceGroups. Second, ticket plus minimum
    ''' unit must be in IContractGroups when the contract names an income ticket group. Third, the
    ''' operation date must not be before StartCommDate. For example, price group "" with a ticket
    ''' group not set passes straight to the date test.
    ''' </summary>
    Private Function ValidateDateAndTicketCom(ByRef Contract As GDCComm.GContract,
                                           ByRef Opdate As GBasic.GBDate,
                                           ByRef TicketCode As String,
                                           ByRef TicketMinUnit As String,
                                           ByRef PriceGroupCode As String) As Boolean

        Dim PeriodType As New GData.GPeriodType

        Dim Result As Boolean = True

        'Init the contract with the rules
        If PriceGroupCode <> "" Then
            Result = GBasicGBGlobal_definst.GB.ExistColItem(PriceGroups, PriceGroupCode)
        End If

        If Result Then
            If Contract.IGroupTicket_Code.Value <> "" Then
                Result = GBasicGBGlobal_definst.GB.ExistColItem(IContractGroups, TicketCode & TicketMinUnit)
            Else
                Result = True
            End If
        End If

        If Result Then
            ' The comparison is strict, so an operation dated exactly on StartCommDate is
            ' accepted.
            If Opdate.Value < Contract.StartCommDate.Value Then
                Result = False
            End If
        End If

        Return Result
    End Function

#End Region

#Region "MoreInfo Sale and Order"

    ''' <summary>
    ''' Replaces every SaleMoreInfo and then every OrderMoreInfo Info value equal to OldMoreInfo
    ''' with NewMoreInfo, for one MoreInfo code. With GCommit each table gets its own transaction. A
    ''' failed order update therefore does not undo a sale update that already ended.
    ''' </summary>
    Public Function UpdateMoreInfo(ByVal MoreInfo As GMoreInfo, ByVal OldMoreInfo As GBasic.GBString, ByVal NewMoreInfo As GBasic.GBString, ByVal GCommit As Boolean) As Boolean

        Dim SQL As String

        Dim Result As Boolean = True

        SQL = " UPDATE SaleMoreInfo SET"
        SQL = SQL & " Info=" & NewMoreInfo.VBtoSQL
        SQL = SQL & " WHERE MoreInfoCompanyCode" & MoreInfo.CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND MoreInfoCode" & MoreInfo.Code.VBtoSQLEgal
        SQL = SQL & " AND Info" & OldMoreInfo.VBtoSQLEgal

        If GCommit Then
            Result = MDB.BeginTransaction()
        End If

        If Result Then Result = MDB.ExecuteQuery(SQL)

        If GCommit Then MDB.EndTransaction(Result)

        SQL = " UPDATE OrderMoreInfo SET"
        SQL = SQL & " Info=" & NewMoreInfo.VBtoSQL
        SQL = SQL & " WHERE MoreInfoCompanyCode" & MoreInfo.CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND MoreInfoCode" & MoreInfo.Code.VBtoSQLEgal
        SQL = SQL & " AND Info" & OldMoreInfo.VBtoSQLEgal

        ' The order update runs only if the sale update succeeded, both with and without GCommit.
        If GCommit And Result Then
            Result = MDB.BeginTransaction()
            If Result Then Result = MDB.ExecuteQuery(SQL)
            MDB.EndTransaction(Result)
        ElseIf Result Then
            Result = MDB.ExecuteQuery(SQL)
        End If

        ' On failure the shared GAI.Error record gets the class, the method, and the company code
        ' with the old value, for the caller to report.
        If Not Result Then
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "UpdateMoreInfo"
            GAI.Error.Info = MoreInfo.CompanyCode.Value & " " & OldMoreInfo.Value
        End If

        Return Result
    End Function

#End Region

#Region "MoreInfo for Payment"

    ''' <summary>
    ''' Inserts one PaymentMoreInfo row attaching a MoreInfo code and its Info text to a payment
    ''' operation. InternalRef is the caller-chosen reference of the new row, and the numeric
    ''' references are concatenated without quotes.
    ''' </summary>
    Public Function LinkPaymentMoreInfo(ByVal PaymentOperation As GPaymentOperation, ByVal MoreInfoCompanyCode As GBasic.GBString, ByVal MoreInfoCode As GBasic.GBString, ByVal InternalRef As Double, ByVal Info As GBasic.GBString, ByVal GCommit As Boolean) As Boolean

        Dim Result As Boolean = True

        Dim SQL As String

        SQL = "INSERT INTO PaymentMoreInfo(PaymentOperation_CompanyCode,PaymentOperation_CashStateRef,"
        SQL = SQL & "PaymentOperation_InternalRef,InternalRef,MoreInfoCompanyCode,MoreInfoCode,Info)"
        SQL = SQL & " VALUES (" & PaymentOperation.CompanyCode.VBtoSQL
        SQL = SQL & "," & PaymentOperation.CashState_InternalRef.VBtoSQL
        SQL = SQL & "," & PaymentOperation.InternalRef
        SQL = SQL & "," & InternalRef
        SQL = SQL & "," & MoreInfoCompanyCode.VBtoSQL
        SQL = SQL & "," & MoreInfoCode.VBtoSQL
        SQL = SQL & "," & Info.VBtoSQL
        SQL = SQL & ")"

        ' The transaction is opened only for GCommit; otherwise the insert joins whatever
        ' transaction the caller holds.
        If GCommit Then
            Result = MDB.BeginTransaction()
        End If

        If Result Then Result = MDB.ExecuteQuery(SQL)

        If GCommit Then MDB.EndTransaction(Result)

        If Not Result Then
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "LinkPaymentMoreInfo"
            GAI.Error.Info = PaymentOperation.CompanyCode.Value & " " & PaymentOperation.CashState_InternalRef.Value & " " & PaymentOperation.InternalRef
        End If

        Return Result

    End Function

    ''' <summary>
    ''' Deletes the PaymentMoreInfo rows of one payment operation that carry the given MoreInfo
    ''' company and code. Any number of matching rows, including none, are removed by the single
    ''' statement.
    ''' </summary>
    Public Function UnLinkPaymentMoreInfo(ByVal PaymentOperation As GPaymentOperation, ByVal MoreInfoCompanyCode As GBasic.GBString, ByVal MoreInfoCode As GBasic.GBString, ByVal GCommit As Boolean) As Boolean

        Dim Result As Boolean = True

        Dim SQL As String

        SQL = "DELETE FROM PaymentMoreInfo"
        SQL = SQL & " WHERE PaymentOperation_CompanyCode=" & PaymentOperation.CompanyCode.VBtoSQL
        SQL = SQL & " AND PaymentOperation_CashStateRef=" & PaymentOperation.CashState_InternalRef.VBtoSQL
        SQL = SQL & " AND PaymentOperation_InternalRef=" & PaymentOperation.InternalRef
        SQL = SQL & " AND MoreInfoCompanyCode" & MoreInfoCompanyCode.VBtoSQLEgal
        SQL = SQL & " AND MoreInfoCode" & MoreInfoCode.VBtoSQLEgal

        If GCommit Then
            Result = MDB.BeginTransaction()
        End If

        If Result Then Result = MDB.ExecuteQuery(SQL)

        If GCommit Then MDB.EndTransaction(Result)

        If Not Result Then
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "UnLinkPaymentMoreInfo"
            GAI.Error.Info = PaymentOperation.CompanyCode.Value & " " & PaymentOperation.CashState_InternalRef.Value & " " & PaymentOperation.InternalRef
        End If

        Return Result

    End Function

    ''' <summary>
    ''' Deletes every PaymentMoreInfo row of the payment operation, whatever its MoreInfo code, for
    ''' example before the payment itself is removed or rewritten.
    ''' </summary>
    Public Function DeleteAllLinkPaymentMoreInfo(ByVal PaymentOperation As GPaymentOperation, ByVal GCommit As Boolean) As Boolean

        Dim Result As Boolean = True

        Dim SQL As String

        SQL = "DELETE FROM PaymentMoreInfo"
        SQL = SQL & " WHERE PaymentOperation_CompanyCode" & PaymentOperation.CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND PaymentOperation_CashStateRef" & PaymentOperation.CashState_InternalRef.VBtoSQLEgal
        SQL = SQL & " AND PaymentOperation_InternalRef=" & PaymentOperation.InternalRef

        If GCommit Then
            Result = MDB.BeginTransaction()
        End If

        If Result Then Result = MDB.ExecuteQuery(SQL)

        If GCommit Then MDB.EndTransaction(Result)

        If Not Result Then
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "DeleteAllLinkPaymentMoreInfo"
            GAI.Error.Info = PaymentOperation.CompanyCode.Value & " " & PaymentOperation.CashState_InternalRef.Value & " " & PaymentOperation.InternalRef
        End If

        Return Result

    End Function

    ''' <summary>
    ''' Starts a cursor over the payment's MoreInfo rows. The result set is kept in
    ''' LinkPaymentMoreInfoResult, shared with FindNextLinkPaymentMoreInfo and InitPaymentMoreInfo.
    ''' The caller calls this first and then FindNext until it returns False. A new call replaces
    ''' the stored set.
    ''' </summary>
    Public Function FindFirstLinkPaymentMoreInfo(ByVal PaymentOperation As GPaymentOperation, ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef Info As GBasic.GBString) As Boolean

        Dim SQL As String

        Dim Result As Boolean = True

        SQL = "SELECT MoreInfoCompanyCode,MoreInfoCode,Info"
        SQL = SQL & " FROM PaymentMoreInfo "
        SQL = SQL & " WHERE PaymentOperation_CompanyCode" & PaymentOperation.CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND PaymentOperation_CashStateRef" & PaymentOperation.CashState_InternalRef.VBtoSQLEgal
        SQL = SQL & " AND PaymentOperation_InternalRef=" & PaymentOperation.InternalRef

        Dim NbRow As Integer
        Result = MDB.ExecuteQueryWithResult(SQL, LinkPaymentMoreInfoResult, NbRow)

        ' With no rows the set is closed here and False returned; otherwise the first row is
        ' copied into the ByRef arguments and the set stays open for FindNext.
        If NbRow = 0 Then
            If Not LinkPaymentMoreInfoResult Is Nothing Then LinkPaymentMoreInfoResult.Close()
            Result = False
        Else
            Me.InitPaymentMoreInfo(MoreInfoCompanyCode, MoreInfoCode, Info)
        End If

        Return Result

    End Function

    ''' <summary>
    ''' Advances the cursor opened by FindFirstLinkPaymentMoreInfo. It must only follow a True
    ''' result, since it moves the stored set without checking it. At the end of the rows it closes
    ''' the set, returns False and leaves the arguments unchanged.
    ''' </summary>
    Public Function FindNextLinkPaymentMoreInfo(ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef Info As GBasic.GBString) As Boolean

        Dim Result As Boolean = True

        LinkPaymentMoreInfoResult.MoveNext()

        If LinkPaymentMoreInfoResult.EOF Then
            LinkPaymentMoreInfoResult.Close()
            Result = False
        End If

        If Result Then
            Me.InitPaymentMoreInfo(MoreInfoCompanyCode, MoreInfoCode, Info)
        End If

        Return Result

    End Function

    ''' <summary>
    ''' Copies the current row of the shared result set into the caller's holders through SQLToVB.
    ''' The set must be open and positioned on a row.
    ''' </summary>
    Private Sub InitPaymentMoreInfo(ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef Info As GBasic.GBString)
        MoreInfoCompanyCode.SQLToVB(LinkPaymentMoreInfoResult.rdoColumns("MoreInfoCompanyCode").Value)
        MoreInfoCode.SQLToVB(LinkPaymentMoreInfoResult.rdoColumns("MoreInfoCode").Value)
        Info.SQLToVB(LinkPaymentMoreInfoResult.rdoColumns("Info").Value)
    End Sub

#End Region

End Class
