' Stores and reads cash-desk sessions (CashState), the incidents attached to a session
' (CashStateIncident) and the payment operations recorded in a session. Each method builds the SQL
' text by concatenating typed field wrappers. Each write follows the same sequence: build the
' statement, optionally bracket it with BeginTransaction/EndTransaction depending on GCommit, fill
' GAI.Error on failure and return a Boolean. Each lookup expects one matching row and copies its
' columns into an object the caller passes ByRef. Option Strict Off lets numeric fields and raw
' column values be concatenated and assigned without explicit conversions.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Imports GBasic.GMDBResultSet
Imports GBasic.GDeclaration
Imports GBasic.GBString
Imports GBasic.GBDate
Imports GBasic.GBTimePeriod
Imports GBasic.GBInteger
Imports GBasic.GBDouble
Imports GSale.GDeclaration
Imports GAccount.GDeclaration
Imports GData.GCalendar

Partial Public Class GMAccount
#Region "Members"
    Private LinkPaymentMoreInfoResult As GMDBResultSet
    Private LinkSaleMoreInfoResult As GMDBResultSet
    Private LinkOrderMoreInfoResult As GMDBResultSet
    Private SaleMoreInfoResult As GMDBResultSet
    Private MyResultCashState As GMDBResultSet
    Private MyResultStock As GMDBResultSet
    Private MyResultPaperManagement As GMDBResultSet
    Private MyResultCreditAlrilia As GMDBResultSet
    Private MyResultInvoicingFilter As GMDBResultSet

    Private Calendar As New GCalendar
    Private ContractGroup As New Collection
    Private PriceGroups As New Collection
    Private IContractGroups As New Collection
#End Region
#Region "Constants"
    Private Const BarcodeChipId As String = "12"
#End Region
#Region "CashState"
    ''' <summary>
    ''' Inserts one CashState row from every property of CashState. Plain numeric members are
    ''' concatenated as they are. Wrapped members go through VBtoSQL. The two dates and the sent
    ''' flag are formatted for MDB.BaseType, so the same method produces the literal syntax of
    ''' whichever database type is active.
    ''' </summary>
    Public Function AddNewCashState(ByVal CashState As GCashState, ByVal GCommit As Boolean) As Boolean
        ' Success starts True so that, when GCommit is False and no transaction is opened, the
        ' statement still runs below.
        Dim Success As Boolean = True
        Dim NewQuery As String
        NewQuery = " INSERT INTO CashState (CompanyCode,InternalRef,UserCode,CashDeskCode,"
        NewQuery = NewQuery & " CashDeskModelCode,PositionNumber,CreationDate,AccountingDate,"
        NewQuery = NewQuery & "NumFirstTicket,NumLastTicket,StartCash,StartCashCurrency,StartCashRemark,Status,FirstAdjustTransaction,BAlreadySent,Signature) "
        NewQuery = NewQuery & " VALUES (" & CashState.CompanyCode.VBtoSQL
        NewQuery = NewQuery & "," & CashState.InternalRef.VBtoSQL
        NewQuery = NewQuery & "," & CashState.UserCode.VBtoSQL
        NewQuery = NewQuery & "," & CashState.CashDeskCode.VBtoSQL
        NewQuery = NewQuery & "," & CashState.CashDeskModelCode.VBtoSQL
        NewQuery = NewQuery & "," & CashState.PositionNumber
        NewQuery = NewQuery & "," & CashState.CreationDate.DateTimeVBtoSQL(MDB.BaseType)
        NewQuery = NewQuery & "," & CashState.AccountingDate.DateTimeVBtoSQL(MDB.BaseType)
        NewQuery = NewQuery & "," & CashState.NumFirstTicket
        NewQuery = NewQuery & "," & CashState.NumLastTicket
        NewQuery = NewQuery & "," & CashState.StartCash.VBtoSQL
        NewQuery = NewQuery & "," & CashState.StartCashCurrency.VBtoSQL
        NewQuery = NewQuery & "," & CashState.StartCashRemark.VBtoSQL
        NewQuery = NewQuery & "," & CashState.Status
        NewQuery = NewQuery & "," & CashState.FirstAdjustTransaction
        NewQuery = NewQuery & "," & CashState.IsAlreadySent.VBtoSQL(MDB.BaseType)
        NewQuery = NewQuery & "," & CashState.Signature.VBtoSQL
        NewQuery = NewQuery & ")"
        ' With GCommit True this call owns a whole transaction. With False the insert runs without
        ' opening one, so a caller grouping several writes keeps the single commit or rollback
        ' decision for the batch.
        If GCommit Then
            Success = MDB.BeginTransaction
        End If
        ' A failed BeginTransaction skips the insert but still reaches EndTransaction below with
        ' Success False.
        If Success Then
            Success = MDB.ExecuteQuery(NewQuery)
        End If
        ' EndTransaction receives the combined outcome of the begin and execute steps, so the
        ' commit decision is made in one place only.
        If GCommit Then
            MDB.EndTransaction(Success)
        End If
        ' Only Class, Method and Info of GAI.Error are assigned here, with the company code and
        ' internal reference as context. Other error fields are not touched by this method.
        If Not Success Then
            GAI.Error.Class = "GMCashState"
            GAI.Error.Method = "AddNewCashState"
            GAI.Error.Info = CashState.CompanyCode.Value & " " & CashState.InternalRef.Value
        End If
        AddNewCashState = Success
    End Function
    ''' <summary>
    ''' Rewrites every column except the key (CompanyCode, InternalRef) and CreationDate. A
    ''' session's creation time therefore stays as first inserted, however often the record is
    ''' updated.
    ''' </summary>
    Public Function UpdateCashState(ByVal CashState As GCashState, ByVal GCommit As Boolean) As Boolean
        Dim Success As Boolean = True
        Dim NewQuery As String
        NewQuery = " UPDATE CashState SET "
        NewQuery = NewQuery & " UserCode = " & CashState.UserCode.VBtoSQL
        NewQuery = NewQuery & ", CashDeskCode = " & CashState.CashDeskCode.VBtoSQL
        NewQuery = NewQuery & ", CashDeskModelCode = " & CashState.CashDeskModelCode.VBtoSQL
        NewQuery = NewQuery & ", PositionNumber = " & CashState.PositionNumber
        NewQuery = NewQuery & ", AccountingDate = " & CashState.AccountingDate.DateTimeVBtoSQL(MDB.BaseType)
        NewQuery = NewQuery & ", NumFirstTicket = " & CashState.NumFirstTicket
        NewQuery = NewQuery & ", NumLastTicket = " & CashState.NumLastTicket
        NewQuery = NewQuery & ", StartCash = " & CashState.StartCash.VBtoSQL
        NewQuery = NewQuery & ", StartCashCurrency = " & CashState.StartCashCurrency.VBtoSQL
        NewQuery = NewQuery & ", StartCashRemark = " & CashState.StartCashRemark.VBtoSQL
        NewQuery = NewQuery & ", Status = " & CashState.Status
        NewQuery = NewQuery & ", FirstAdjustTransaction = " & CashState.FirstAdjustTransaction
        NewQuery = NewQuery & ", BAlreadySent = " & CashState.IsAlreadySent.VBtoSQL(MDB.BaseType)
        NewQuery = NewQuery & ", Signature = " & CashState.Signature.VBtoSQL
        ' VBtoSQLEgal supplies both the comparison operator and the value, which is why no "="
        ' follows the column name. Plain numeric comparisons elsewhere write "=" themselves.
        NewQuery = NewQuery & " WHERE CompanyCode" & CashState.CompanyCode.VBtoSQLEgal
        NewQuery = NewQuery & " AND InternalRef" & CashState.InternalRef.VBtoSQLEgal
        If GCommit Then
            Success = MDB.BeginTransaction
        End If
        If Success Then
            Success = MDB.ExecuteQuery(NewQuery)
        End If
        If GCommit Then
            MDB.EndTransaction(Success)
        End If
        If Not Success Then
            GAI.Error.Class = "GMCashState"
            GAI.Error.Method = "UpdateCashState"
            GAI.Error.Info = CashState.CompanyCode.Value & " " & CashState.InternalRef.Value
        End If
        UpdateCashState = Success
    End Function
    ''' <summary>
    ''' Removes the session row by its two-part key. Incident and payment-operation rows that
    ''' reference the same CompanyCode and internal reference are not deleted by this statement.
    ''' </summary>
    Public Function DeleteCashState(ByVal CashState As GCashState, ByVal GCommit As Boolean) As Boolean
        Dim Success As Boolean = True
        Dim NewQuery As String
        NewQuery = " DELETE FROM CashState "
        NewQuery = NewQuery & " WHERE CompanyCode" & CashState.CompanyCode.VBtoSQLEgal
        NewQuery = NewQuery & " AND InternalRef" & CashState.InternalRef.VBtoSQLEgal
        If GCommit Then
            Success = MDB.BeginTransaction
        End If
        If Success Then
            Success = MDB.ExecuteQuery(NewQuery)
        End If
        If GCommit Then
            MDB.EndTransaction(Success)
        End If
        If Not Success Then
            GAI.Error.Class = "GMCashState"
            GAI.Error.Method = "DeleteCashState"
            GAI.Error.Info = CashState.CompanyCode.Value & " " & CashState.InternalRef.Value
        End If
        DeleteCashState = Success
    End Function
    ''' <summary>
    ''' Loads a session by key into CashState through InitCashState. The caller's object is filled
    ''' only when exactly one row matches. Zero rows or several rows raise an ErrInfo-level error
    ''' and return False, leaving CashState unchanged by this method.
    ''' </summary>
    Public Function FindCashState(ByVal CompanyCode As GBasic.GBString, ByVal InternalRef As GBasic.GBString, ByRef CashState As GCashState) As Boolean
        Dim Query As String
        Dim MyResult As GMDBResultSet = Nothing
        Dim Success As Boolean
        Dim NbrResults As Integer
        Success = True
        Query = " SELECT CompanyCode,InternalRef,UserCode,CashDEskCode,CashDeskModelCode,PositionNumber,"
        Query = Query & "CreationDate,AccountingDate,Status,FirstAdjustTransaction,NumFirstTicket,"
        Query = Query & "NumLastTicket,StartCash,StartCashCurrency,StartCashRemark,BAlreadySent,Signature"
        Query = Query & " FROM CashState"
        Query = Query & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
        Query = Query & " AND InternalRef" & InternalRef.VBtoSQLEgal
        Success = MDB.ExecuteQueryWithResult(Query, MyResult, NbrResults)
        If Success Then
            ' For example, NbrResults 0 means no such session, and NbrResults 2 means the key
            ' matched twice. Both take this branch and return False.
            If NbrResults <> 1 Then
                GAI.Error.Init(MMessage, EGDDomain.EGDDGMAccount, ErrorLabel.EFindCashState, EErrorLevel.ErrInfo, "GMCashState", "FindCashState", CompanyCode.Value & " " & InternalRef.Value)
                Success = False
            Else
                InitCashState(MyResult, CashState)
            End If
            MyResult.Close()
        End If
        FindCashState = Success
    End Function
    ''' <summary>
    ''' Looks up a session without its internal reference, by company, accounting day, user,
    ''' cash-desk model, cash-desk code and position. Like FindCashState, it fills CashState only
    ''' when the combination identifies exactly one row.
    ''' </summary>
    Public Function FindCashStateWithOutKey(ByVal CompanyCode As GBasic.GBString, ByVal ADate As GBasic.GBDate, ByVal UserCode As GBasic.GBString, ByVal CashDeskModelCode As GBasic.GBString, ByVal CashDeskCode As GBasic.GBString, ByVal Pos As Short, ByRef CashState As GCashState) As Boolean
        Dim Query As String
        Dim MyResult As GMDBResultSet = Nothing
        Dim Success As Boolean
        Dim NbrResults As Integer
        Success = True
        Query = " SELECT CompanyCode,InternalRef,UserCode,CashDEskCode,CashDeskModelCode,PositionNumber,"
        Query = Query & "CreationDate,AccountingDate,Status,FirstAdjustTransaction,NumFirstTicket,"
        Query = Query & "NumLastTicket,StartCash,StartCashCurrency,StartCashRemark,BAlreadySent,Signature"
        Query = Query & " FROM CashState "
        Query = Query & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
        ' The date is formatted with DateVBtoSQL, a date-only literal, while the insert writes
        ' AccountingDate with DateTimeVBtoSQL. A row therefore matches only when its stored value
        ' equals that day's literal exactly.
        Query = Query & " AND AccountingDate=" & ADate.DateVBtoSQL(MDB.BaseType)
        Query = Query & " AND UserCode" & UserCode.VBtoSQLEgal
        Query = Query & " AND CashDeskModelCode" & CashDeskModelCode.VBtoSQLEgal
        Query = Query & " AND CashDeskCode" & CashDeskCode.VBtoSQLEgal
        ' Pos is a Short, concatenated directly with its own "=".
        Query = Query & " AND PositionNumber=" & Pos
        Success = MDB.ExecuteQueryWithResult(Query, MyResult, NbrResults)
        If Success Then
            If NbrResults <> 1 Then
                ' The error reuses the EFindCashState label and the method name "FindCashState",
                ' with the company and user codes as context instead of an internal reference.
                GAI.Error.Init(MMessage, EGDDomain.EGDDGMAccount, ErrorLabel.EFindCashState, EErrorLevel.ErrInfo, "GMCashState", "FindCashState", CompanyCode.Value & " " & UserCode.Value)
                Success = False
            Else
                InitCashState(MyResult, CashState)
            End If
        End If
        ' Close is called whether or not the query succeeded, whenever a result set exists.
        If MyResult IsNot Nothing Then
            MyResult.Close()
        End If
        FindCashStateWithOutKey = Success
    End Function

    'CashStateIncident
    Public Function AddNewCashStateIncident(ByVal CashStateIncident As GCashStateIncident, ByVal GCommit As Boolean) As Boolean
        Dim Success As Boolean = True
        Dim NewQuery As String
        NewQuery = " INSERT INTO CashStateIncident (CompanyCode,SCashState_InternalRef,CreationDate,Label,Signature)"
        NewQuery = NewQuery & " VALUES (" & CashStateIncident.CompanyCode.VBtoSQL
        NewQuery = NewQuery & "," & CashStateIncident.SCashState_InternalRef.VBtoSQL
        NewQuery = NewQuery & "," & CashStateIncident.CreationDate.DateTimeVBtoSQL(MDB.BaseType)
        NewQuery = NewQuery & "," & CashStateIncident.Label.VBtoSQL
        NewQuery = NewQuery & "," & CashStateIncident.Signature.VBtoSQL
        NewQuery = NewQuery & ")"
        If GCommit Then
            Success = MDB.BeginTransaction
        End If
        If Success Then
            Success = MDB.ExecuteQuery(NewQuery)
        End If
        If GCommit Then
            MDB.EndTransaction(Success)
        End If
        If Not Success Then
            GAI.Error.Class = "GMCashStateIncident"
            GAI.Error.Method = "AddNewCashStateIncident"
            GAI.Error.Info = CashStateIncident.CompanyCode.Value & " " & CashStateIncident.SCashState_InternalRef.Value
        End If
        AddNewCashStateIncident = Success
    End Function
    ''' <summary>
    ''' Changes only Label and Signature. The WHERE clause matches on company and session reference
    ''' alone, so when a session has several incidents, all of them receive the same label and
    ''' signature.
    ''' </summary>
    Public Function UpdateCashStateIncident(ByVal CashStateIncident As GCashStateIncident, ByVal GCommit As Boolean) As Boolean
        Dim Success As Boolean = True
        Dim NewQuery As String
        NewQuery = " UPDATE CashStateIncident SET "
        NewQuery = NewQuery & " Label = " & CashStateIncident.Label.VBtoSQL
        NewQuery = NewQuery & ", Signature = " & CashStateIncident.Signature.VBtoSQL
        NewQuery = NewQuery & " WHERE CompanyCode" & CashStateIncident.CompanyCode.VBtoSQLEgal
        NewQuery = NewQuery & " AND SCashState_InternalRef" & CashStateIncident.SCashState_InternalRef.VBtoSQLEgal
        If GCommit Then
            Success = MDB.BeginTransaction
        End If
        If Success Then
            Success = MDB.ExecuteQuery(NewQuery)
        End If
        If GCommit Then
            MDB.EndTransaction(Success)
        End If
        If Not Success Then
            GAI.Error.Class = "GMCashStateIncident"
            GAI.Error.Method = "UpdateCashStateIncident"
            GAI.Error.Info = CashStateIncident.CompanyCode.Value & " " & CashStateIncident.SCashState_InternalRef.Value
        End If
        UpdateCashStateIncident = Success
    End Function
    ''' <summary>
    ''' Deletes by company and session reference only, so every incident of that session is removed
    ''' in one statement.
    ''' </summary>
    Public Function DeleteCashStateIncident(ByVal CashStateIncident As GCashStateIncident, ByVal GCommit As Boolean) As Boolean
        Dim Success As Boolean = True
        Dim NewQuery As String
        NewQuery = " DELETE FROM CashStateIncident "
        NewQuery = NewQuery & " WHERE CompanyCode" & CashStateIncident.CompanyCode.VBtoSQLEgal
        NewQuery = NewQuery & " AND SCashState_InternalRef" & CashStateIncident.SCashState_InternalRef.VBtoSQLEgal
        If GCommit Then
            Success = MDB.BeginTransaction
        End If
        If Success Then
            Success = MDB.ExecuteQuery(NewQuery)
        End If
        If GCommit Then
            MDB.EndTransaction(Success)
        End If
        If Not Success Then
            GAI.Error.Class = "GMCashStateIncident"
            GAI.Error.Method = "DeleteCashStateIncident"
            GAI.Error.Info = CashStateIncident.CompanyCode.Value & " " & CashStateIncident.SCashState_InternalRef.Value
        End If
        DeleteCashStateIncident = Success
    End Function
    ''' <summary>
    ''' Returns an incident only when exactly one row matches and that row passes IsCertified. The
    ''' row is first loaded into a scratch object. The caller's object is filled only after the
    ''' check succeeds, so an uncertified incident is never handed back.
    ''' </summary>
    Public Function FindCertifiedCashStateIncident(ByVal CompanyCode As GBasic.GBString, ByVal SCashState_InternalRef As GBasic.GBString, ByRef CashStateIncident As GCashStateIncident) As Boolean
        Dim Query As String
        Dim Success As Boolean
        Dim NbrResults As Integer
        Dim MyResult As GMDBResultSet = Nothing
        Query = " SELECT CompanyCode,SCashState_InternalRef,CreationDate,Label,Signature"
        Query = Query & " FROM CashStateIncident"
        Query = Query & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
        Query = Query & " AND SCashState_InternalRef" & SCashState_InternalRef.VBtoSQLEgal
        Success = MDB.ExecuteQueryWithResult(Query, MyResult, NbrResults)
        If Success Then
            If NbrResults <> 1 Then
                ' The reported method name is "FindCashStateIncident", not this method's own name.
                GAI.Error.Init(MMessage, EGDDomain.EGDDGMAccount, ErrorLabel.EFindCashStateIncident, EErrorLevel.ErrInfo, "GMCashStateIncident", "FindCashStateIncident", CompanyCode.Value & " " & SCashState_InternalRef.Value)
                Success = False
            Else
                Dim CS As New GCashStateIncident
                InitCashStateIncident(MyResult, CS)
                ' A row that fails certification returns False without calling GAI.Error.Init,
                ' unlike the not-found case just above.
                If Not CS.IsCertified() Then
                    Success = False
                Else
                    ' Reading the same current row a second time works because nothing has
                    ' advanced the result set since the first read.
                    InitCashStateIncident(MyResult, CashStateIncident)
                End If
            End If
            MyResult.Close()
        End If
        FindCertifiedCashStateIncident = Success
    End Function
    ''' <summary>
    ''' Collects the certified incidents of one company whose session's AccountingDate lies within
    ''' ADate. Both bounds are inclusive and compared as date-times. Incidents are joined to
    ''' CashState because the incident table carries only its own CreationDate.
    ''' </summary>
    Public Function FindCertifiedCashStateIncidents(ByVal CompanyCode As GBasic.GBString, ByVal ADate As GBasic.GBTimePeriod, ByRef CashStateIncidents As List(Of GCashStateIncident)) As Boolean
        Dim Query As String
        Dim Success As Boolean
        Dim MyResult As GMDBResultSet = Nothing

        Query = " SELECT CSI.CompanyCode,CSI.SCashState_InternalRef,CSI.CreationDate,CSI.Label,CSI.Signature"
        Query = Query & " FROM CashState as CS, CashStateIncident As CSI"
        Query = Query & " WHERE CS.CompanyCode=CSI.CompanyCode"
        Query = Query & " And CS.InternalRef=CSI.SCashState_InternalRef "
        ' For example, with StartDate and EndDate on the same day, StartDate at midnight and
        ' EndDate at 23:59, a session dated that day at midnight matches. A session dated the next
        ' day at midnight does not.
        Query = Query & " And CS.AccountingDate >= " & ADate.StartDate.DateTimeVBtoSQL(MDB.BaseType)
        Query = Query & " And CS.AccountingDate <= " & ADate.EndDate.DateTimeVBtoSQL(MDB.BaseType)
        Query = Query & " AND CSI.CompanyCode " & CompanyCode.VBtoSQLEgal()

        ' This call returns no row count, so the loop below stops on EOF. An empty result yields
        ' an empty list and True.
        Success = MDB.ExecuteQueryWithResultNoNbr(Query, MyResult)
        If Success Then
            ' The caller's list is replaced only after a successful query. On failure it stays as
            ' it was passed in, which may be Nothing.
            CashStateIncidents = New List(Of GCashStateIncident)
            While Not MyResult.EOF
                Dim CS As New GCashStateIncident
                InitCashStateIncident(MyResult, CS)
                ' Uncertified rows are skipped rather than treated as errors. For example, 5
                ' matching rows of which 2 fail IsCertified produce a list of 3 and a True result.
                If CS.IsCertified() Then
                    CashStateIncidents.Add(CS)
                End If
                ' MoveNext must follow every read, including for skipped rows; otherwise the loop
                ' would keep reading the same row and never reach EOF.
                MyResult.MoveNext()
            End While
        End If
        ' MyResult starts as Nothing, so this guard covers a query that produced no result set at
        ' all.
        If MyResult IsNot Nothing Then
            MyResult.Close()
        End If
        FindCertifiedCashStateIncidents = Success
    End Function

    ''' <summary>
    ''' Copies the five columns of the result set's current row into CashStateIncident through each
    ''' field's SQLToVB. It reads only the current row and never moves the cursor, so callers decide
    ''' when to advance.
    ''' </summary>
    Private Sub InitCashStateIncident(ByVal MyResult As GMDBResultSet, ByRef CashStateIncident As GCashStateIncident)
        CashStateIncident.CompanyCode.SQLToVB(MyResult.rdoColumns("CompanyCode").Value)
        CashStateIncident.SCashState_InternalRef.SQLToVB(MyResult.rdoColumns("SCashState_InternalRef").Value)
        CashStateIncident.CreationDate.SQLToVB(MyResult.rdoColumns("CreationDate").Value)
        CashStateIncident.Label.SQLToVB(MyResult.rdoColumns("Label").Value)
        CashStateIncident.Signature.SQLToVB(MyResult.rdoColumns("Signature").Value)
    End Sub
    'PaymentOperation
    Public Function AddNewPaymentOperation(ByVal PaymentOperation As GPaymentOperation, ByVal GCommit As Boolean) As Boolean
        Dim Success As Boolean = True
        Dim NewQuery As String
        NewQuery = "INSERT INTO PaymentOperation (CompanyCode,CashState_InternalRef,InternalRef,"
        NewQuery = NewQuery & "TransactionCode,OperationDate,OperationType,Amount,Difference,MainCurrencyCode,"
        NewQuery = NewQuery & "CurrencyCode,CurrencyAmount,PaymentTypeCode,ContractCustomerCompanyCode,"
        NewQuery = NewQuery & "ContractCustomerCode,Voucher,ClientCompanyCode,ClientCode,ExternalRef) "
        NewQuery = NewQuery & " VALUES (" & PaymentOperation.CompanyCode.VBtoSQL
        NewQuery = NewQuery & "," & PaymentOperation.CashState_InternalRef.VBtoSQL
        NewQuery = NewQuery & "," & PaymentOperation.InternalRef
        NewQuery = NewQuery & "," & PaymentOperation.TransactionCode
        NewQuery = NewQuery & "," & PaymentOperation.OperationDate.DateTimeVBtoSQL(MDB.BaseType)
        NewQuery = NewQuery & "," & PaymentOperation.OperationType
        NewQuery = NewQuery & "," & PaymentOperation.Amount.VBtoSQL
        NewQuery = NewQuery & "," & PaymentOperation.Difference.VBtoSQL
        NewQuery = NewQuery & "," & PaymentOperation.MainCurrencyCode.VBtoSQL
        NewQuery = NewQuery & "," & PaymentOperation.CurrencyCode.VBtoSQL
        NewQuery = NewQuery & "," & PaymentOperation.CurrencyAmount.VBtoSQL
        NewQuery = NewQuery & "," & PaymentOperation.PaymentTypeCode.VBtoSQL
        NewQuery = NewQuery & "," & PaymentOperation.ContractCustomerCompanyCode.VBtoSQL
        NewQuery = NewQuery & "," & PaymentOperation.ContractCustomerCode.VBtoSQL
        NewQuery = NewQuery & "," & PaymentOperation.Voucher.VBtoSQL
        NewQuery = NewQuery & "," & PaymentOperation.ClientCompanyCode.VBtoSQL
        NewQuery = NewQuery & "," & PaymentOperation.ClientCode.VBtoSQL
        NewQuery = NewQuery & "," & PaymentOperation.ExternalRef.VBtoSQL
        NewQuery = NewQuery & ")"
        If GCommit Then
            Success = MDB.BeginTransaction
        End If
        If Success Then
            Success = MDB.ExecuteQuery(NewQuery)
        End If
        If GCommit Then
            MDB.EndTransaction(Success)
        End If
        If Not Success Then
            GAI.Error.Class = "GMPaymentOperation"
            GAI.Error.Method = "AddNewPaymentOperation"
            ' InternalRef is numeric and is appended to the info text through string concatenation
            ' under Option Strict Off.
            GAI.Error.Info = PaymentOperation.CompanyCode.Value & " " & PaymentOperation.CashState_InternalRef.Value & " " & PaymentOperation.InternalRef
        End If
        AddNewPaymentOperation = Success
    End Function
    ''' <summary>
    ''' Rewrites every non-key column, matching on the full three-part key. The numeric InternalRef
    ''' needs its own "=" because it has no VBtoSQLEgal helper.
    ''' </summary>
    Public Function UpdatePaymentOperation(ByVal PaymentOperation As GPaymentOperation, ByVal GCommit As Boolean) As Boolean
        Dim Success As Boolean = True
        Dim NewQuery As String
        NewQuery = " UPDATE PaymentOperation SET "
        NewQuery = NewQuery & " TransactionCode = " & PaymentOperation.TransactionCode
        NewQuery = NewQuery & ", OperationDate = " & PaymentOperation.OperationDate.DateTimeVBtoSQL(MDB.BaseType)
        NewQuery = NewQuery & ", OperationType = " & PaymentOperation.OperationType
        NewQuery = NewQuery & ", Amount = " & PaymentOperation.Amount.VBtoSQL
        NewQuery = NewQuery & ", Difference = " & PaymentOperation.Difference.VBtoSQL
        NewQuery = NewQuery & ", MainCurrencyCode = " & PaymentOperation.MainCurrencyCode.VBtoSQL
        NewQuery = NewQuery & ", CurrencyCode = " & PaymentOperation.CurrencyCode.VBtoSQL
        NewQuery = NewQuery & ", CurrencyAmount = " & PaymentOperation.CurrencyAmount.VBtoSQL
        NewQuery = NewQuery & ", PaymentTypeCode = " & PaymentOperation.PaymentTypeCode.VBtoSQL
        NewQuery = NewQuery & ", ContractCustomerCompanyCode = " & PaymentOperation.ContractCustomerCompanyCode.VBtoSQL
        NewQuery = NewQuery & ", ContractCustomerCode = " & PaymentOperation.ContractCustomerCode.VBtoSQL
        NewQuery = NewQuery & ", Voucher = " & PaymentOperation.Voucher.VBtoSQL
        NewQuery = NewQuery & ", ClientCompanyCode = " & PaymentOperation.ClientCompanyCode.VBtoSQL
        NewQuery = NewQuery & ", ClientCode = " & PaymentOperation.ClientCode.VBtoSQL
        NewQuery = NewQuery & ", ExternalRef = " & PaymentOperation.ExternalRef.VBtoSQL
        NewQuery = NewQuery & " WHERE CompanyCode" & PaymentOperation.CompanyCode.VBtoSQLEgal
        NewQuery = NewQuery & " AND CashState_InternalRef" & PaymentOperation.CashState_InternalRef.VBtoSQLEgal
        NewQuery = NewQuery & " AND InternalRef=" & PaymentOperation.InternalRef
        If GCommit Then
            Success = MDB.BeginTransaction
        End If
        If Success Then
            Success = MDB.ExecuteQuery(NewQuery)
        End If
        If GCommit Then
            MDB.EndTransaction(Success)
        End If
        If Not Success Then
            GAI.Error.Class = "GMPaymentOperation"
            GAI.Error.Method = "UpdatePaymentOperation"
            GAI.Error.Info = PaymentOperation.CompanyCode.Value & " " & PaymentOperation.CashState_InternalRef.Value & " " & PaymentOperation.InternalRef
        End If
        UpdatePaymentOperation = Success
    End Function
    ''' <summary>
    ''' Removes exactly the operation identified by company, session reference and InternalRef.
    ''' Other operations of the same session are kept.
    ''' </summary>
    Public Function DeletePaymentOperation(ByVal PaymentOperation As GPaymentOperation, ByVal GCommit As Boolean) As Boolean
        Dim Success As Boolean = True
        Dim NewQuery As String
        NewQuery = " DELETE FROM PaymentOperation "
        NewQuery = NewQuery & " WHERE CompanyCode" & PaymentOperation.CompanyCode.VBtoSQLEgal
        NewQuery = NewQuery & " AND CashState_InternalRef" & PaymentOperation.CashState_InternalRef.VBtoSQLEgal
        NewQuery = NewQuery & " AND InternalRef=" & PaymentOperation.InternalRef
        If GCommit Then
            Success = MDB.BeginTransaction
        End If
        If Success Then
            Success = MDB.ExecuteQuery(NewQuery)
        End If
        If GCommit Then
            MDB.EndTransaction(Success)
        End If
        If Not Success Then
            GAI.Error.Class = "GMPaymentOperation"
            GAI.Error.Method = "DeletePaymentOperation"
            GAI.Error.Info = PaymentOperation.CompanyCode.Value & " " & PaymentOperation.CashState_InternalRef.Value & " " & PaymentOperation.InternalRef
        End If
        DeletePaymentOperation = Success
    End Function
    ''' <summary>
    ''' Loads one payment operation by its three-part key into PaymentOperation when exactly one row
    ''' matches. Zero or several rows give an ErrInfo-level error and False.
    ''' </summary>
    Public Function FindPaymentOperation(ByVal CompanyCode As GBasic.GBString, ByVal CashStateRef As GBasic.GBString, ByVal InternalRef As Double, ByRef PaymentOperation As GPaymentOperation) As Boolean
        Dim Query As String
        Dim Success As Boolean
        Dim MyResult As GMDBResultSet = Nothing
        Dim NbrResults As Integer
        Success = True
        Query = " SELECT CompanyCode,CashState_InternalRef,InternalRef,TransactionCode,OperationDate,"
        Query &= "OperationType,Amount,Difference,MainCurrencyCode,CurrencyCode,CurrencyAmount,"
        Query &= "PaymentTypeCode,ContractCustomerCompanyCode,ContractCustomerCode,Voucher,"
        Query &= "ClientCompanyCode,ClientCode,ExternalRef"
        Query = Query & " FROM PaymentOperation "
        Query = Query & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
        Query = Query & " AND CashState_InternalRef" & CashStateRef.VBtoSQLEgal
        Query = Query & " AND InternalRef=" & InternalRef
        Success = MDB.ExecuteQueryWithResult(Query, MyResult, NbrResults)
        If Success Then
            If NbrResults <> 1 Then
                GAI.Error.Init(MMessage, EGDDomain.EGDDGMAccount, ErrorLabel.EFindPaymentOperation, EErrorLevel.ErrInfo, "GMPaymentOperation", "FindPaymentOperation", CompanyCode.Value & " " & CashStateRef.Value & " " & InternalRef)
                Success = False
            Else
                PaymentOperation.CompanyCode.SQLToVB(MyResult.rdoColumns("CompanyCode").Value)
                PaymentOperation.CashState_InternalRef.SQLToVB(MyResult.rdoColumns("CashState_InternalRef").Value)
                ' InternalRef and TransactionCode take the raw column values and rely on Option
                ' Strict Off for implicit conversion to their declared types.
                PaymentOperation.InternalRef = MyResult.rdoColumns("InternalRef").Value
                PaymentOperation.TransactionCode = MyResult.rdoColumns("TransactionCode").Value
                ' The date and the amounts are assigned directly to Value, while the code and text
                ' columns below go through SQLToVB.
                PaymentOperation.OperationDate.Value = MyResult.rdoColumns("OperationDate").Value
                ' CType converts the stored number to EOperation without a range check. A value
                ' outside the enumeration still produces an EOperation holding that number.
                PaymentOperation.OperationType = CType(MyResult.rdoColumns("OperationType").Value, GSale.GDeclaration.EOperation)
                PaymentOperation.Amount.Value = MyResult.rdoColumns("Amount").Value
                PaymentOperation.Difference.Value = MyResult.rdoColumns("Difference").Value
                PaymentOperation.CurrencyCode.Value = MyResult.rdoColumns("CurrencyCode").Value
                PaymentOperation.MainCurrencyCode.Value = MyResult.rdoColumns("MainCurrencyCode").Value
                PaymentOperation.CurrencyAmount.Value = MyResult.rdoColumns("CurrencyAmount").Value
                PaymentOperation.PaymentTypeCode.SQLToVB(MyResult.rdoColumns("PaymentTypeCode").Value)
                PaymentOperation.ContractCustomerCompanyCode.SQLToVB(MyResult.rdoColumns("ContractCustomerCompanyCode").Value)
                PaymentOperation.ContractCustomerCode.SQLToVB(MyResult.rdoColumns("ContractCustomerCode").Value)
                PaymentOperation.Voucher.SQLToVB(MyResult.rdoColumns("Voucher").Value)
                PaymentOperation.ClientCompanyCode.SQLToVB(MyResult.rdoColumns("ClientCompanyCode").Value)
                PaymentOperation.ClientCode.SQLToVB(MyResult.rdoColumns("ClientCode").Value)
                PaymentOperation.ExternalRef.SQLToVB(MyResult.rdoColumns("ExternalRef").Value)
            End If
        End If
        ' Close is called on both the success path and the failure path, whenever a result set exists.
        If MyResult IsNot Nothing Then
            MyResult.Close()
        End If
        FindPaymentOperation = Success
    End Function
#End Region
End Class
