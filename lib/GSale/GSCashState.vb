''' <summary>
''' A till session of the sale data base, with its operations, stock, paper and credits.
''' </summary>
Public Class GSCashState
    ''' <summary>
    ''' CompanyCode and InternalRef together are the key that Update and every Find query below
    ''' select the session by.
    ''' </summary>
    Public CompanyCode As New GBasic.GBString
    Public InternalRef As New GBasic.GBString
    Public UserCode As New GBasic.GBString
    Public CashDeskCode As New GBasic.GBString
    Public CashDeskModelCode As New GBasic.GBString
    ''' <summary>
    ''' Within a user, model, desk and accounting day, the session's number is set when it is
    ''' stopped.
    ''' </summary>
    Public PositionNumber As Short
    Public CreationDate As New GBasic.GBDate
    Public AccountingDate As New GBasic.GBDate
    Public NumFirstTicket As Double
    Public NumLastTicket As Double
    Public StartCash As New GBasic.GBDouble
    Public StartCashCurrency As New GBasic.GBString
    Public StartCashRemark As New GBasic.GBString
    ''' <summary>
    ''' Holds ECashStateStatus bits; stopping a session ORs in Validated, and an open session is
    ''' found by that bit being clear.
    ''' </summary>
    Public Status As Integer
    Public FirstAdjustTransaction As Double
    Public Signature As String = ""

    ''' <summary>
    ''' Each list has its own cursor, so walks over operations, stocks, credits and papers can
    ''' interleave; FindFirstSOperation and FindFirstSOperationWithTransaction share Operations, so
    ''' starting one restarts the other.
    ''' </summary>
    Private ReadOnly Operations As New GSCursor, Cancels As New GSCursor, Stocks As New GSCursor
    Private ReadOnly Credits As New GSCursor, Papers As New GSCursor
    Private Const OperationColumns As String = "SELECT * FROM SOperation WHERE CompanyCode=@p0 AND SCashState_InternalRef=@p1"

    ''' <summary>
    ''' Saves the session's status and signature.
    ''' </summary>
    Public Function Update(ByVal GCommit As Boolean, ByVal UpdateSignature As Boolean) As Boolean
        ' Only Status, NumLastTicket and Signature are written. The UPDATE runs on the sale
        ' library's current data base, which is the shift file while a shift is open.
        Return GSLGlobal.Sale.DataBase.Execute("UPDATE SCashState SET Status=@p0, NumLastTicket=@p1, Signature=@p2 WHERE CompanyCode=@p3 AND InternalRef=@p4", Status, NumLastTicket, Signature, CompanyCode.Value, InternalRef.Value)
    End Function

    ''' <summary>
    ''' Every operation of the session, transactions included, in the order they were made.
    ''' </summary>
    Public Function FindFirstSOperationWithTransaction(ByRef SOperation As GSOperation) As Boolean
        ' Rows are ordered by InternalRef, so this walk follows the order of creation.
        Return Operations.First(OperationColumns & " ORDER BY InternalRef", SOperation, CompanyCode.Value, InternalRef.Value)
    End Function

    ''' <summary>
    ''' The session's operations without the transactions; WithCancel False leaves the cancellations out.
    ''' </summary>
    Public Function FindFirstSOperation(ByVal WithCancel As Boolean, ByRef SOperation As GSOperation, ByVal OnlyCancel As Boolean) As Boolean
        ' Concatenating the enum inserts its number, so the query gains "OperationType<>1".
        Dim Sql As String = OperationColumns & " AND OperationType<>" & GDeclaration.EOperation.Transaction
        ' When WithCancel is False and OnlyCancel is True, the query gets both "NOT" and the plain
        ' filter, so no row can match and the method returns False.
        If Not WithCancel Then Sql &= " AND NOT " & CancelFilter
        If OnlyCancel Then Sql &= " AND " & CancelFilter
        Return Operations.First(Sql & " ORDER BY InternalRef", SOperation, CompanyCode.Value, InternalRef.Value)
    End Function

    ''' <summary>
    ''' This continues whichever of FindFirstSOperation or FindFirstSOperationWithTransaction ran
    ''' last.
    ''' </summary>
    Public Function FindNextSOperation(ByRef SOperation As GSOperation) As Boolean
        Return Operations.Next(SOperation)
    End Function

    Private ReadOnly Property CancelFilter() As String
        Get
            ' The four types listed here are the same four that GGSale.IsCancelOperation accepts,
            ' so the filter reads "OperationType IN (4,5,10,11)".
            Return "OperationType IN (" & GDeclaration.EOperation.CancelTicket & "," & GDeclaration.EOperation.CancelTicketCash & "," & GDeclaration.EOperation.CancelGrTk & "," & GDeclaration.EOperation.CancelGrTkCash & ")"
        End Get
    End Property

    ''' <summary>
    ''' The session's cancellations; WithOrder adds the group ticket ones.
    ''' </summary>
    Public Function FindFirstCancelSOperation(ByVal WithOrder As Boolean, ByRef SOperation As GSOperation, ByVal WithTicket As Boolean) As Boolean
        ' For example, WithTicket and WithOrder both True give "IN (4,5,10,11)", while WithTicket
        ' alone gives "IN (4,5)".
        Dim Types As New List(Of String)
        If WithTicket Then Types.AddRange({CStr(GDeclaration.EOperation.CancelTicket), CStr(GDeclaration.EOperation.CancelTicketCash)})
        If WithOrder Then Types.AddRange({CStr(GDeclaration.EOperation.CancelGrTk), CStr(GDeclaration.EOperation.CancelGrTkCash)})
        ' With neither flag set, no query runs and the Cancels cursor keeps its previous rows.
        If Types.Count = 0 Then Return False
        Return Cancels.First(OperationColumns & " AND OperationType IN (" & String.Join(",", Types) & ") ORDER BY InternalRef", SOperation, CompanyCode.Value, InternalRef.Value)
    End Function

    Public Function FindNextCancelSOperation(ByRef SOperation As GSOperation) As Boolean
        Return Cancels.Next(SOperation)
    End Function

    Public Function FindFirstSStock(ByRef Stock As GSStock) As Boolean
        Return Stocks.First("SELECT * FROM SStock WHERE CompanyCode=@p0 AND SCashState_InternalRef=@p1 ORDER BY InternalRef", Stock, CompanyCode.Value, InternalRef.Value)
    End Function

    Public Function FindNextSStock(ByRef Stock As GSStock) As Boolean
        Return Stocks.Next(Stock)
    End Function

    ''' <summary>
    ''' Card credits are read into an operation: card number, bar code and credit stand in
    ''' NumControlTicket, TicketLabel and TicketPrice.
    ''' </summary>
    Public Function FindFirstSCreditTemposki(ByRef SOperation As GSOperation) As Boolean
        ' The column aliases rename SCreditTemposki columns to GSOperation field names, so that
        ' Fill can place card credits into an operation object.
        Return Credits.First("SELECT CompanyCode, SCashState_InternalRef, InternalRef, TransactionCode, OperationDate, CardNumber AS NumControlTicket, BarCode AS TicketLabel, Credit AS TicketPrice FROM SCreditTemposki WHERE CompanyCode=@p0 AND SCashState_InternalRef=@p1 ORDER BY InternalRef", SOperation, CompanyCode.Value, InternalRef.Value)
    End Function

    Public Function FindNextSCreditTemposki(ByRef SOperation As GSOperation) As Boolean
        Return Credits.Next(SOperation)
    End Function

    ''' <summary>
    ''' Paper-management rows of the session, in InternalRef order.
    ''' </summary>
    Public Function FindFirstSPaperManagement(ByRef Paper As GSPaperManagement) As Boolean
        Return Papers.First("SELECT * FROM SPaperManagement WHERE CompanyCode=@p0 AND SCashState_InternalRef=@p1 ORDER BY InternalRef", Paper, CompanyCode.Value, InternalRef.Value)
    End Function

    Public Function FindNextSPaperManagement(ByRef Paper As GSPaperManagement) As Boolean
        Return Papers.Next(Paper)
    End Function
End Class
