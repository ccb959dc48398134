' Removes everything recorded against a set of cash states, and writes or reads the per-sale and
' per-cash-state rows that hang off them: sale supports, sale errors, stock ranges, paper
' management and CreditTemposki records. UnLoadCashStates locks the database, then works through
' the cash states one at a time. For each, it loads the state into GSL.SCashState and opens
' transactions on MDB and GSL. It runs a fixed chain of DELETE and UPDATE statements, sending the
' client-side ones through GGC only when the company allows SCRMClientManagement. It then clears
' the Reset status bit and saves the state. Each smaller method builds one SQL statement from an
' object's fields and runs it on MDB. It opens and ends its own transaction only when GCommit is
' True, and fills GAI.Error when it fails. FindFirstStock loads rows into the class field
' MyResultStock and passes them to InitStock.
Option Strict Off
Option Explicit On

Imports GSale
Imports GData
Imports GGCLient
Imports GDCComm
Imports GBasic

Partial Public Class GMAccount


    ''' <summary>
    ''' Returns True only when every cash state in the collection was fully processed. NbCashState
    ''' counts the states processed before the first failure. For example, with three states where
    ''' the second fails, the loop exits before the counter is incremented, so NbCashState is 1 and
    ''' the result is False. If LockDatabase fails, nothing is touched, NbCashState stays 0 and the
    ''' result is False.
    ''' </summary>
    Public Function UnLoadCashStates(ByRef CashStates As GCollectionGCashState, ByRef NbCashState As Integer) As Boolean
        Dim Retour As Boolean
        Dim aSQL As String
        Dim aCashState As GCashState
        Dim aValid As New GBasic.GBBoolean
        Dim Company As New GData.GCompany
        Dim SCRMClientManagementAllowed As Boolean
        Dim CurDate As New GBasic.GBDate


        Retour = GDataGDGlobal_definst.GD.FindCompany(GDataGDGlobal_definst.GD.CompanyCode, Company)
        ' This flag is read once for the whole call and gates every statement sent through GGC
        ' below, so all cash states in one call get the same client-side treatment.
        SCRMClientManagementAllowed = Company.Allow("SCRMClientManagement")
        NbCashState = 0
        Retour = True
        ' The lock is held across the whole loop and released after it. The release happens only
        ' inside this branch, so it runs only when the lock was obtained.
        Retour = GGlobal.GAI.LockDatabase()
        If Retour = True Then
            For Each aCashState In CashStates
                ' GetSCashState loads the matching state into GSL.SCashState. Steps 209 and 212
                ' change and save that same object, so this call must come first for each cash
                ' state. When the call fails, the transactions are never opened and the loop stops
                ' at 219.
                Retour = GSaleGSLGlobal_definst.GSL.GetSCashState(aCashState.CompanyCode, aCashState.AccountingDate, aCashState.UserCode, aCashState.CashDeskModelCode, aCashState.CashDeskCode, aCashState.PositionNumber)
                If Retour = True Then
                    ' Both transactions are ended with the same Retour value at 215 and 216, so
                    ' the main-database work and the GSL update for one cash state get the same
                    ' outcome. Each following step runs only while Retour is still True.
                    Retour = GGlobal.MDB.BeginTransaction()
                    Retour = GSaleGSLGlobal_definst.GSL.BeginTransaction()

                    If Retour = True Then
                        ' SaleCancel is touched three times. Rows tied to this cash state through
                        ' CCashState_InternalRef are deleted. Rows tied through
                        ' SCashState_InternalRef are then detached by zeroing both references. A
                        ' final delete at 140 runs on SCashState_InternalRef again.
                        aSQL = " DELETE FROM SaleCancel "
                        aSQL = aSQL & " WHERE CCashState_InternalRef " & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        aSQL = " UPDATE SaleCancel SET"
                        aSQL = aSQL & " SCashState_InternalRef=0"
                        aSQL = aSQL & ",SaleInternalRef=0"
                        aSQL = aSQL & " WHERE SCashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        ' More-info rows are deleted before their parent operation rows throughout
                        ' this chain. OrderMoreInfo goes before OrderOperation, SaleMoreInfo,
                        ' SaleSupport and SErrors before SaleOperation, and PaymentMoreInfo before
                        ' PaymentOperation.
                        aSQL = " DELETE FROM OrderMoreInfo "
                        aSQL = aSQL & " WHERE OrderOperation_CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND OrderOperation_CashStateRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        ' Each OrderOperation delete matches exactly two operation types. Two
                        ' statements are issued, so rows of this cash state with any other
                        ' OperationType are left in place.
                        aSQL = " DELETE FROM OrderOperation"
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        aSQL = aSQL & " AND ( OperationType=" & GDeclaration.EClientOperationType.OPEClientOrder9
                        aSQL = aSQL & " OR OperationType=" & GDeclaration.EClientOperationType.OPEOrderOrderAllocated & " )"
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        aSQL = " DELETE FROM OrderOperation"
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        aSQL = aSQL & " AND ( OperationType=" & GDeclaration.EClientOperationType.OPEClientOrder8
                        aSQL = aSQL & " OR OperationType=" & GDeclaration.EClientOperationType.OPEOrderOrderClientCancel & " )"
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        aSQL = " DELETE FROM SaleMoreInfo "
                        aSQL = aSQL & " WHERE SaleOperation_CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND SaleOperation_CashStateRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        aSQL = " DELETE FROM SaleSupport "
                        aSQL = aSQL & " WHERE SaleOperation_CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND SaleOperation_CashStateRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        aSQL = " DELETE FROM SErrors "
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND SCashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        ' SaleOperation rows go in two passes: the client-order-cancel and
                        ' cancel-sale types first, then the order-allocated and sale types. Other
                        ' sale types for this cash state stay.
                        aSQL = " DELETE FROM SaleOperation"
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        aSQL = aSQL & " AND ( OperationType=" & GDeclaration.ENTSaleType.SALSaleClientOrderCancel
                        aSQL = aSQL & " OR OperationType=" & GDeclaration.ENTSaleType.SALCancelSale & ")"
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        aSQL = " DELETE FROM SaleOperation"
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        aSQL = aSQL & " AND ( OperationType=" & GDeclaration.ENTSaleType.SALOrderAllocated
                        aSQL = aSQL & " OR OperationType=" & GDeclaration.ENTSaleType.SALSale & ")"
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        aSQL = " DELETE FROM TransactionOpe WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        aSQL = "DELETE FROM PaymentMoreInfo"
                        aSQL = aSQL & " WHERE PaymentOperation_CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND PaymentOperation_CashStateRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        aSQL = " DELETE FROM PaymentOperation"
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        ' Stock and PaperManagement rows are keyed by CashState_CompanyCode and
                        ' CashState_InternalRef, the same pair that AddNewStock and
                        ' AddNewPaperManagement write. Unloading a cash state therefore removes
                        ' every range recorded for it.
                        aSQL = " DELETE FROM Stock "
                        aSQL = aSQL & " WHERE CashState_CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        aSQL = " DELETE FROM PaperManagement "
                        aSQL = aSQL & " WHERE CashState_CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        ' This removes every CreditTemposki row of the cash state.
                        ' AddNewCreditTemposki, UpdateCreditTemposki and DeleteCreditTemposki use
                        ' the same CompanyCode and CashState_InternalRef columns.
                        aSQL = " DELETE FROM CreditTemposki "
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        aSQL = " DELETE FROM SaleCancel "
                        aSQL = aSQL & " WHERE SCashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    ' The client-side statements run through GGC.ExecuteQuery rather than MDB. No
                    ' BeginTransaction is called on GGC in this method. When SCRMClientManagement
                    ' is not allowed, these steps are skipped and Retour is unchanged.
                    If Retour = True And SCRMClientManagementAllowed = True Then
                        aSQL = " DELETE FROM ClientSaleOperation"
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        aSQL = aSQL & " AND ( OperationType=" & GDeclaration.ENTSaleType.SALSaleClientOrderCancel
                        aSQL = aSQL & " OR OperationType=" & GDeclaration.ENTSaleType.SALCancelSale & ")"
                        Retour = GGCLientGGCGlobal_definst.GGC.ExecuteQuery(aSQL)
                    End If
                    If Retour = True And SCRMClientManagementAllowed = True Then
                        aSQL = " DELETE FROM ClientSaleMoreInfo "
                        aSQL = aSQL & " WHERE ClientSaleOperation_CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND ClientSaleOperation_CashStateRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGCLientGGCGlobal_definst.GGC.ExecuteQuery(aSQL)
                    End If
                    If Retour = True And SCRMClientManagementAllowed = True Then
                        aSQL = " DELETE FROM ClientSaleOperation"
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        aSQL = aSQL & " AND ( OperationType=" & GDeclaration.ENTSaleType.SALOrderAllocated
                        aSQL = aSQL & " OR OperationType=" & GDeclaration.ENTSaleType.SALSale & ")"
                        Retour = GGCLientGGCGlobal_definst.GGC.ExecuteQuery(aSQL)
                    End If
                    ' BadgeHisto is handled in two steps. Rows of this cash state with Valid true
                    ' are deleted. The rows that remain are then given a null CauseDate, set back
                    ' to Valid true and unlinked from the cash state. The boolean literal is built
                    ' for GGC.BaseType, so it matches the client database's SQL dialect.
                    If Retour = True And SCRMClientManagementAllowed = True Then
                        aValid.Value = True
                        aSQL = " DELETE FROM BadgeHisto"
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        aSQL = aSQL & " AND Valid=" & aValid.VBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
                        Retour = GGCLientGGCGlobal_definst.GGC.ExecuteQuery(aSQL)
                    End If
                    If Retour = True And SCRMClientManagementAllowed = True Then
                        ' SetDateNull makes DateVBtoSQL write a null date for CauseDate, which
                        ' clears the date on the rows left by the previous delete.
                        CurDate.SetDateNull()
                        aValid.Value = True
                        aSQL = " UPDATE BadgeHisto SET CauseDate=" & CurDate.DateVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
                        aSQL = aSQL & ", Valid=" & aValid.VBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
                        aSQL = aSQL & ", CashState_InternalRef=NULL"
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGCLientGGCGlobal_definst.GGC.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        ' RecycledKeycard rows are matched on SCashstate_InternalRef and deleted
                        ' through MDB, whatever the SCRM flag says.
                        aSQL = "DELETE FROM RecycledKeycard"
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND SCashstate_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        ' The CashState row itself is deleted only after all the main-database
                        ' rows that refer to it. The client payment rows are removed after it, on
                        ' GGC.
                        aSQL = " DELETE FROM CashState "
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGlobal.MDB.ExecuteQuery(aSQL)
                    End If
                    If Retour = True And SCRMClientManagementAllowed = True Then
                        aSQL = "DELETE FROM ClientPaymentMoreInfo"
                        aSQL = aSQL & " WHERE ClientPaymentOperation_CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND ClientPaymentOperation_CashStateRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGCLientGGCGlobal_definst.GGC.ExecuteQuery(aSQL)
                    End If
                    If Retour = True And SCRMClientManagementAllowed = True Then
                        aSQL = " DELETE FROM ClientPaymentOperation"
                        aSQL = aSQL & " WHERE CompanyCode" & aCashState.CompanyCode.VBtoSQLEgal
                        aSQL = aSQL & " AND CashState_InternalRef" & aCashState.InternalRef.VBtoSQLEgal
                        Retour = GGCLientGGCGlobal_definst.GGC.ExecuteQuery(aSQL)
                    End If
                    If Retour = True Then
                        ' And Not clears only the Reset bit and keeps every other status flag. For
                        ' example, a status of Reset Or X becomes X, and a status without Reset is
                        ' unchanged. This runs only when every delete succeeded.
                        GSaleGSLGlobal_definst.GSL.SCashState.Status = GSaleGSLGlobal_definst.GSL.SCashState.Status And (Not GDeclaration.ECashStateStatus.Reset)
                    End If
                    If Retour = True Then
                        Retour = GSaleGSLGlobal_definst.GSL.SCashState.Update(False, False)
                    End If

                    ' Both transactions are ended even after a failed step. Retour then carries
                    ' False into EndTransaction for both. GSL is ended before MDB.
                    GSaleGSLGlobal_definst.GSL.EndTransaction(Retour)
                    GGlobal.MDB.EndTransaction(Retour)

                End If
                ' A failed cash state stops the loop, so later states are not attempted. The
                ' unlock after the loop still runs.
                If Retour = False Then
                    Exit For
                End If
                NbCashState = NbCashState + 1
            Next
            GGlobal.GAI.UnLockDatabase()
        End If
        UnLoadCashStates = Retour
    End Function

    ''' <summary>
    ''' For each item in the collection, an MDB transaction is opened and immediately ended with the
    ''' BeginTransaction result, with no statement in between. NbCashState counts the items passed
    ''' before the first False. Option Strict Off allows the untyped Collection items to be assigned
    ''' to a GCashState variable at run time.
    ''' </summary>
    Public Function CumulCashStates(ByRef CashStates As Collection, ByRef NbCashState As Integer) As Boolean
        Dim Retour As Boolean
        Dim aCashState As GCashState
        NbCashState = 0
        Retour = True
        For Each aCashState In CashStates
            Retour = GGlobal.MDB.BeginTransaction()

            GGlobal.MDB.EndTransaction(Retour)
            If Retour = False Then
                Exit For
            End If
            NbCashState = NbCashState + 1
        Next
        CumulCashStates = Retour
    End Function

    ''' <summary>
    ''' Deletes every SaleSupport row of one sale operation, matched on company code, cash state
    ''' reference and the operation's internal reference. With GCommit False, Retour starts True and
    ''' the caller's open transaction must cover the delete. With GCommit True, the method opens one
    ''' and ends it with the query result. In GAI.Error.Info, the cash state reference and the
    ''' internal reference are joined with no separator.
    ''' </summary>
    Public Function DeleteAllLinkSaleSupport(ByVal SaleOperation As GSaleOperation, ByVal GCommit As Boolean) As Boolean
        Dim Retour As Boolean
        Dim aSQL As String
        Retour = True
        aSQL = " DELETE FROM SaleSupport "
        aSQL = aSQL & " WHERE SaleOperation_CompanyCode" & SaleOperation.CompanyCode.VBtoSQLEgal
        aSQL = aSQL & " AND SaleOperation_CashStateRef" & SaleOperation.CashState_InternalRef.VBtoSQLEgal
        aSQL = aSQL & " AND SaleOperation_InternalRef=" & SaleOperation.InternalRef
        If GCommit = True Then
            Retour = GGlobal.MDB.BeginTransaction()
        End If
        If Retour = True Then
            Retour = GGlobal.MDB.ExecuteQuery(aSQL)
        End If
        If GCommit Then
            GGlobal.MDB.EndTransaction(Retour)
        End If
        If Retour = False Then
            GGlobal.GAI.Error.Class = "GMAccount"
            GGlobal.GAI.Error.Method = "DeleteAllLinkSaleSupport"
            GGlobal.GAI.Error.Info = SaleOperation.CompanyCode.Value & " " & SaleOperation.CashState_InternalRef.Value & SaleOperation.InternalRef
        End If
        DeleteAllLinkSaleSupport = Retour
    End Function

    ''' <summary>
    ''' SErrors rows are matched on the sale's company, cash state and InternalRef. LinkSError
    ''' writes the SError's own InternalRef into the same column, so this removes every error row
    ''' stored under that number for the cash state.
    ''' </summary>
    Public Function DeleteAllLinkSErrors(ByVal SaleOperation As GSaleOperation, ByVal GCommit As Boolean) As Boolean
        Dim Retour As Boolean
        Dim aSQL As String
        Retour = True
        aSQL = " DELETE FROM SErrors "
        aSQL = aSQL & " WHERE CompanyCode" & SaleOperation.CompanyCode.VBtoSQLEgal
        aSQL = aSQL & " AND SCashState_InternalRef" & SaleOperation.CashState_InternalRef.VBtoSQLEgal
        aSQL = aSQL & " AND InternalRef=" & SaleOperation.InternalRef
        If GCommit = True Then
            Retour = GGlobal.MDB.BeginTransaction()
        End If
        If Retour = True Then
            Retour = GGlobal.MDB.ExecuteQuery(aSQL)
        End If
        If GCommit Then
            GGlobal.MDB.EndTransaction(Retour)
        End If
        If Retour = False Then
            GGlobal.GAI.Error.Class = "GMAccount"
            GGlobal.GAI.Error.Method = "DeleteAllLinkSErrors"
            GGlobal.GAI.Error.Info = SaleOperation.CompanyCode.Value & " " & SaleOperation.CashState_InternalRef.Value & " " & SaleOperation.InternalRef
        End If
        DeleteAllLinkSErrors = Retour
    End Function

    ''' <summary>
    ''' Inserts one SaleSupport row linking the sale operation to a support and, optionally, a
    ''' paper. Numeric arguments are concatenated as plain numbers, while the GBString codes go
    ''' through VBtoSQL.
    ''' </summary>
    Public Function LinkSaleSupport(ByVal SaleOperation As GSaleOperation, ByVal SupportCompanyCode As GBasic.GBString, ByVal SupportCode As GBasic.GBString, ByVal PaperCompanyCode As GBasic.GBString, ByVal PaperCode As GBasic.GBString, ByVal NumOrder As Short, ByVal PaperSource As Integer, ByVal Quantity As Short, ByVal RealQuantityUsed As Short, ByVal GCommit As Boolean) As Boolean
        Dim Retour As Boolean
        Dim aSQL As String
        Dim LPaperCompanyCode As New GBasic.GBString
        Retour = True
        aSQL = " INSERT INTO SaleSupport(SaleOperation_CompanyCode,SaleOperation_CashStateRef,"
        aSQL = aSQL & "SaleOperation_InternalRef,SupportCompanyCode,SupportCode,PaperCompanyCode,PaperCode,NumOrder,PaperSource,Quantity,RealQuantityUsed)"
        aSQL = aSQL & " VALUES (" & SaleOperation.CompanyCode.VBtoSQL
        aSQL = aSQL & "," & SaleOperation.CashState_InternalRef.VBtoSQL
        aSQL = aSQL & "," & SaleOperation.InternalRef
        aSQL = aSQL & "," & SupportCompanyCode.VBtoSQL
        aSQL = aSQL & "," & SupportCode.VBtoSQL
        ' The paper company code is stored only when a paper code is given. A support with no
        ' paper code is therefore stored with an empty paper company code, whatever
        ' PaperCompanyCode holds.
        If PaperCode.Value = "" Then
            LPaperCompanyCode.Value = ""
        Else
            LPaperCompanyCode.Value = PaperCompanyCode.Value
        End If
        aSQL = aSQL & "," & LPaperCompanyCode.VBtoSQL
        aSQL = aSQL & "," & PaperCode.VBtoSQL
        aSQL = aSQL & "," & NumOrder
        aSQL = aSQL & "," & PaperSource
        aSQL = aSQL & "," & Quantity
        aSQL = aSQL & "," & RealQuantityUsed
        aSQL = aSQL & ")"
        ' The same GCommit rule as the other writers applies. When False, the insert joins
        ' whatever transaction the caller has open on MDB, and failure is reported only through
        ' the return value and GAI.Error.
        If GCommit = True Then
            Retour = GGlobal.MDB.BeginTransaction()
        End If
        If Retour = True Then
            Retour = GGlobal.MDB.ExecuteQuery(aSQL)
        End If
        If GCommit Then
            GGlobal.MDB.EndTransaction(Retour)
        End If
        If Retour = False Then
            GGlobal.GAI.Error.Class = "GMAccount"
            GGlobal.GAI.Error.Method = "LinkSaleSupport"
            GGlobal.GAI.Error.Info = SaleOperation.CompanyCode.Value & " " & SaleOperation.CashState_InternalRef.Value & " " & SaleOperation.InternalRef
        End If
        LinkSaleSupport = Retour
    End Function

    ''' <summary>
    ''' Every inserted value comes from SError. SaleOperation is read only to build the error text
    ''' on failure. ErrorDate is formatted for MDB.BaseType, so the date literal follows the main
    ''' database's SQL dialect.
    ''' </summary>
    Public Function LinkSError(ByVal SaleOperation As GSaleOperation, ByVal SError As GSale.GSError, ByVal GCommit As Boolean) As Boolean
        Dim Retour As Boolean
        Dim aSQL As String
        Retour = True
        aSQL = " INSERT INTO SErrors(CompanyCode, SCashState_InternalRef, "
        aSQL = aSQL & "InternalRef, ErrorInternalRef, ErrorDate, TransactionCode, TicketNumber, "
        aSQL = aSQL & "Source, PrinterCode, PrinterTypeCode, PrinterLabel, ErrorCode, Label)"
        aSQL = aSQL & " VALUES (" & SError.CompanyCode.VBtoSQL
        aSQL = aSQL & "," & SError.SCashState_InternalRef.VBtoSQL
        aSQL = aSQL & "," & SError.InternalRef
        aSQL = aSQL & "," & SError.ErrorInternalRef
        aSQL = aSQL & "," & SError.ErrorDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        aSQL = aSQL & "," & SError.TransactionCode
        aSQL = aSQL & "," & SError.TicketNumber
        aSQL = aSQL & "," & SError.Source
        aSQL = aSQL & "," & SError.PrinterCode
        aSQL = aSQL & "," & SError.PrinterTypeCode
        aSQL = aSQL & "," & SError.PrinterLabel.VBtoSQL
        aSQL = aSQL & "," & SError.ErrorCode
        aSQL = aSQL & "," & SError.Label.VBtoSQL
        aSQL = aSQL & ")"
        If GCommit = True Then
            Retour = GGlobal.MDB.BeginTransaction()
        End If
        If Retour = True Then
            Retour = GGlobal.MDB.ExecuteQuery(aSQL)
        End If
        If GCommit Then
            GGlobal.MDB.EndTransaction(Retour)
        End If
        If Retour = False Then
            GGlobal.GAI.Error.Class = "GMAccount"
            ' The method name recorded here is LinkSaleError, not LinkSError, so error logs show
            ' that name for failures of this function.
            GGlobal.GAI.Error.Method = "LinkSaleError"
            GGlobal.GAI.Error.Info = SaleOperation.CompanyCode.Value & " " & SaleOperation.CashState_InternalRef.Value & " " & SaleOperation.InternalRef
        End If
        LinkSError = Retour
    End Function

    ''' <summary>
    ''' Inserts one Stock row: a number range from StartNum to EndNum with its Quantity and
    ''' NoPrintedQuantity, plus NPPQRemark, tied to a cash state. The error text names only the
    ''' paper company code and paper code, not the cash state.
    ''' </summary>
    Public Function AddNewStock(ByVal Stock As GStock, ByVal GCommit As Boolean) As Boolean
        Dim Retour As Boolean
        Dim aSQL As String
        Retour = True
        aSQL = " INSERT INTO Stock (CashState_CompanyCode,CashState_InternalRef,PaperCompanyCode,PaperCode,Internalref,StartNum,EndNum,Quantity,NoPrintedQuantity,NPPQRemark)"
        aSQL = aSQL & " VALUES (" & Stock.CashState_CompanyCode.VBtoSQL
        aSQL = aSQL & "," & Stock.CashState_InternalRef.VBtoSQL
        aSQL = aSQL & "," & Stock.PaperCompanyCode.VBtoSQL
        aSQL = aSQL & "," & Stock.PaperCode.VBtoSQL
        aSQL = aSQL & "," & Stock.InternalRef
        aSQL = aSQL & "," & Stock.StartNum
        aSQL = aSQL & "," & Stock.EndNum
        aSQL = aSQL & "," & Stock.Quantity
        aSQL = aSQL & "," & Stock.NoPrintedQuantity
        aSQL = aSQL & "," & Stock.NPPQRemark.VBtoSQL
        aSQL = aSQL & ")"
        If GCommit = True Then
            Retour = GGlobal.MDB.BeginTransaction()
        End If
        If Retour = True Then
            Retour = GGlobal.MDB.ExecuteQuery(aSQL)
        End If
        If GCommit Then
            GGlobal.MDB.EndTransaction(Retour)
        End If
        If Retour = False Then
            GGlobal.GAI.Error.Class = "GMAccount"
            GGlobal.GAI.Error.Method = "AddNewStock"
            GGlobal.GAI.Error.Info = Stock.PaperCompanyCode.Value & " " & Stock.PaperCode.Value
        End If
        AddNewStock = Retour
    End Function

    ''' <summary>
    ''' Inserts a PaperManagement row with the same cash state, paper and range columns as Stock but
    ''' without the not-printed quantity and remark. UnLoadCashStates deletes these rows by the same
    ''' cash state key.
    ''' </summary>
    Public Function AddNewPaperManagement(ByVal PaperManagement As GPaperManagement, ByVal GCommit As Boolean) As Boolean
        Dim Retour As Boolean
        Dim aSQL As String
        Retour = True
        aSQL = " INSERT INTO PaperManagement (CashState_CompanyCode,CashState_InternalRef,PaperCompanyCode,PaperCode,Internalref,StartNum,EndNum,Quantity)"
        aSQL = aSQL & " VALUES (" & PaperManagement.CashState_CompanyCode.VBtoSQL
        aSQL = aSQL & "," & PaperManagement.CashState_InternalRef.VBtoSQL
        aSQL = aSQL & "," & PaperManagement.PaperCompanyCode.VBtoSQL
        aSQL = aSQL & "," & PaperManagement.PaperCode.VBtoSQL
        aSQL = aSQL & "," & PaperManagement.InternalRef
        aSQL = aSQL & "," & PaperManagement.StartNum
        aSQL = aSQL & "," & PaperManagement.EndNum
        aSQL = aSQL & "," & PaperManagement.Quantity
        aSQL = aSQL & ")"
        If GCommit = True Then
            Retour = GGlobal.MDB.BeginTransaction()
        End If
        If Retour = True Then
            Retour = GGlobal.MDB.ExecuteQuery(aSQL)
        End If
        If GCommit Then
            GGlobal.MDB.EndTransaction(Retour)
        End If
        If Retour = False Then
            GGlobal.GAI.Error.Class = "GMAccount"
            GGlobal.GAI.Error.Method = "AddNewPaperManagement"
            GGlobal.GAI.Error.Info = PaperManagement.PaperCompanyCode.Value & " " & PaperManagement.PaperCode.Value
        End If
        AddNewPaperManagement = Retour
    End Function

    ''' <summary>
    ''' Inserts one CreditTemposki row. TransactionCode and CardNumber are written as plain numbers,
    ''' and OperationDate as a date-time for MDB.BaseType. BarCode and Credit go through VBtoSQL. On
    ''' failure the error text holds the card number and bar code.
    ''' </summary>
    Public Function AddNewCreditTemposki(ByVal CreditTemposki As GCreditTemposki, ByVal GCommit As Boolean) As Boolean
        Dim Retour As Boolean
        Dim aSQL As String
        Retour = True
        aSQL = " INSERT INTO CreditTemposki (CompanyCode,CashState_InternalRef,Internalref,"
        aSQL = aSQL & "TransactionCode,OperationDate,CardNumber,BarCode,Credit)"
        aSQL = aSQL & " VALUES (" & CreditTemposki.CompanyCode.VBtoSQL
        aSQL = aSQL & "," & CreditTemposki.CashState_InternalRef.VBtoSQL
        aSQL = aSQL & "," & CreditTemposki.InternalRef
        aSQL = aSQL & "," & CreditTemposki.TransactionCode
        aSQL = aSQL & "," & CreditTemposki.OperationDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        aSQL = aSQL & "," & CreditTemposki.CardNumber
        aSQL = aSQL & "," & CreditTemposki.BarCode.VBtoSQL
        aSQL = aSQL & "," & CreditTemposki.Credit.VBtoSQL
        aSQL = aSQL & ")"
        If GCommit = True Then
            Retour = GGlobal.MDB.BeginTransaction()
        End If
        If Retour = True Then
            Retour = GGlobal.MDB.ExecuteQuery(aSQL)
        End If
        If GCommit Then
            GGlobal.MDB.EndTransaction(Retour)
        End If
        If Retour = False Then
            GGlobal.GAI.Error.Class = "GMAccount"
            GGlobal.GAI.Error.Method = "AddNewCreditTemposki"
            GGlobal.GAI.Error.Info = CreditTemposki.CardNumber & " " & CreditTemposki.BarCode.Value
        End If
        AddNewCreditTemposki = Retour
    End Function

    ''' <summary>
    ''' Deletes a single CreditTemposki row by its full key: company code, cash state reference and
    ''' InternalRef. UpdateCreditTemposki uses the same key.
    ''' </summary>
    Public Function DeleteCreditTemposki(ByVal CreditTemposki As GCreditTemposki, ByVal GCommit As Boolean) As Boolean
        Dim Retour As Boolean
        Dim aSQL As String
        Retour = True
        aSQL = " DELETE FROM CreditTemposki "
        aSQL = aSQL & " WHERE CompanyCode" & CreditTemposki.CompanyCode.VBtoSQLEgal
        aSQL = aSQL & " AND CashState_InternalRef" & CreditTemposki.CashState_InternalRef.VBtoSQLEgal
        aSQL = aSQL & " AND InternalRef=" & CreditTemposki.InternalRef
        If GCommit = True Then
            Retour = GGlobal.MDB.BeginTransaction()
        End If
        If Retour = True Then
            Retour = GGlobal.MDB.ExecuteQuery(aSQL)
        End If
        If GCommit Then
            GGlobal.MDB.EndTransaction(Retour)
        End If
        If Retour = False Then
            GGlobal.GAI.Error.Class = "GMAccount"
            GGlobal.GAI.Error.Method = "DeleteCreditTemposki"
            GGlobal.GAI.Error.Info = CreditTemposki.CompanyCode.Value & " " & CreditTemposki.CashState_InternalRef.Value & " " & CreditTemposki.InternalRef
        End If
        DeleteCreditTemposki = Retour
    End Function

    ''' <summary>
    ''' Rewrites every non-key column of one CreditTemposki row from the object. The three key
    ''' columns appear only in the WHERE clause, so this method cannot move a row to another cash
    ''' state or reference.
    ''' </summary>
    Public Function UpdateCreditTemposki(ByVal CreditTemposki As GCreditTemposki, ByVal GCommit As Boolean) As Boolean
        Dim Retour As Boolean
        Dim aSQL As String
        Retour = True
        aSQL = " UPDATE CreditTemposki SET "
        aSQL = aSQL & " TransactionCode = " & CreditTemposki.TransactionCode
        aSQL = aSQL & ", OperationDate = " & CreditTemposki.OperationDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        aSQL = aSQL & ", CardNumber = " & CreditTemposki.CardNumber
        aSQL = aSQL & ", BarCode = " & CreditTemposki.BarCode.VBtoSQL
        aSQL = aSQL & ", Credit = " & CreditTemposki.Credit.VBtoSQL
        aSQL = aSQL & " WHERE CompanyCode" & CreditTemposki.CompanyCode.VBtoSQLEgal
        aSQL = aSQL & " AND CashState_InternalRef" & CreditTemposki.CashState_InternalRef.VBtoSQLEgal
        aSQL = aSQL & " AND InternalRef=" & CreditTemposki.InternalRef

        If GCommit = True Then
            Retour = GGlobal.MDB.BeginTransaction()
        End If
        If Retour = True Then
            Retour = GGlobal.MDB.ExecuteQuery(aSQL)
        End If
        If GCommit Then
            GGlobal.MDB.EndTransaction(Retour)
        End If
        If Retour = False Then
            GGlobal.GAI.Error.Class = "GMAccount"
            GGlobal.GAI.Error.Method = "UpdateCreditTemposki"
            GGlobal.GAI.Error.Info = CreditTemposki.CompanyCode.Value & " " & CreditTemposki.InternalRef
        End If
        UpdateCreditTemposki = Retour
    End Function

    ''' <summary>
    ''' Looks up Stock rows by paper company and paper code only, so rows from every cash state can
    ''' match. The result set goes into the class field MyResultStock, and InitStock fills Stock
    ''' from it. The query result is closed here only when it holds no rows.
    ''' </summary>
    Public Function FindFirstStock(ByVal PaperCompanyCode As GBasic.GBString, ByVal PaperCode As GBasic.GBString, ByRef Stock As GStock) As Boolean
        Dim Retour As Boolean
        Dim aSQL As String
        Dim CountResult As Integer
        Retour = True
        aSQL = " SELECT CashState_CompanyCode,CashState_InternalRef,PaperCompanyCode,PaperCode,"
        aSQL = aSQL & "InternalRef,StartNum,EndNum,Quantity,NoPrintedQuantity,NPPQRemark FROM Stock "
        aSQL = aSQL & " WHERE PaperCompanyCode" & PaperCompanyCode.VBtoSQLEgal
        aSQL = aSQL & " AND PaperCode" & PaperCode.VBtoSQLEgal
        Retour = GGlobal.MDB.ExecuteQueryWithResult(aSQL, MyResultStock, CountResult)
        If Retour = True Then
            ' When the query succeeds but returns nothing, the result is closed and False is
            ' returned. For example, CountResult 0 gives False with Stock untouched, while a
            ' failed query also gives False but leaves GAI.Error unset by this method.
            If CountResult <> 0 Then
                InitStock(MyResultStock, Stock)
            Else
                MyResultStock.Close()
                Retour = False
            End If
        End If
        FindFirstStock = Retour
    End Function
End Class
