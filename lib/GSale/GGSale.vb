''' <summary>
''' The sale library: the current till session of the shift's sale data base
''' (GB.GPath\DB\GSale.mdb, a SQLite file made from GSale.sql on first use).
''' </summary>
Public Class GGSale
    Friend DataBase As GData.GDDataBase
    ''' <summary>The sale data base's schema, GSale.sql beside this library.</summary>
    Friend Shared ReadOnly SchemaFile As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(GGSale).Assembly.Location), "GSale.sql")
    Public SCashState As New GSCashState
    Private ReadOnly Recycled As New GSCursor
    Private Locked As Boolean

    ''' <summary>
    ''' Opens the sale data base once; later calls keep the open one.
    ''' </summary>
    Public Function Init() As Boolean
        If DataBase IsNot Nothing Then Return True
        Dim GB As GBasic.GGBasic = New GBasic.GBGlobal().GB
        DataBase = New GData.GDDataBase
        Return DataBase.Open(GB.GPath & "\DB\GSale.mdb", SchemaFile)
    End Function

    ''' <summary>
    ''' Makes the session with this full key the current one.
    ''' </summary>
    Public Function GetSCashState(ByVal CompanyCode As GBasic.GBString, ByVal AccountingDate As GBasic.GBDate, ByVal UserCode As GBasic.GBString, ByVal CashDeskModelCode As GBasic.GBString, ByVal CashDeskCode As GBasic.GBString, ByVal PositionNumber As Short) As Boolean
        If Not Init() Then Return False
        Dim Rows = DataBase.Query("SELECT * FROM SCashState WHERE CompanyCode=@p0 AND AccountingDate=@p1 AND UserCode=@p2 AND CashDeskModelCode=@p3 AND CashDeskCode=@p4 AND PositionNumber=@p5", CompanyCode.Value, AccountingDate.Value.Date, UserCode.Value, CashDeskModelCode.Value, CashDeskCode.Value, PositionNumber)
        If Rows.Count <> 1 Then Return False
        SCashState = New GSCashState
        GData.GDDataBase.Fill(Rows(0), SCashState)
        Return True
    End Function

    ''' <summary>
    ''' Takes the sale data base for this program alone; False while another holder has it.
    ''' </summary>
    Public Function LockDatabase() As Boolean
        If Locked OrElse Not Init() Then Return False
        Locked = True
        Return True
    End Function

    Public Function UnLockDatabase() As Boolean
        Locked = False
        Return True
    End Function

    Public Function BeginTransaction() As Boolean
        If Not Init() Then Return False
        DataBase.Transaction = DataBase.Connection.BeginTransaction()
        Return True
    End Function

    Public Function EndTransaction(ByVal Result As Boolean) As Boolean
        If DataBase.Transaction Is Nothing Then Return False
        If Result Then DataBase.Transaction.Commit() Else DataBase.Transaction.Rollback()
        DataBase.Transaction = Nothing
        Return True
    End Function

    Public Function IsCancelOperation(ByVal OperationType As GDeclaration.EOperation) As Boolean
        Select Case OperationType
            Case GDeclaration.EOperation.CancelTicket, GDeclaration.EOperation.CancelTicketCash, GDeclaration.EOperation.CancelGrTk, GDeclaration.EOperation.CancelGrTkCash
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The voucher variants are the Cash ones.
    ''' </summary>
    Public Function IsVoucherOperation(ByVal OperationType As GDeclaration.EOperation) As Boolean
        Select Case OperationType
            Case GDeclaration.EOperation.ReportTicketCash, GDeclaration.EOperation.CancelTicketCash
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' The key cards recycled in the session that SOperation names.
    ''' </summary>
    Public Function FindFirstRecycledKeycard(ByVal SOperation As GSOperation, ByRef Keycard As GSRecycledKeycard) As Boolean
        Return Recycled.First("SELECT * FROM SRecycledKeycard WHERE CompanyCode=@p0 AND SCashState_InternalRef=@p1 ORDER BY InternalRef", Keycard, SOperation.CompanyCode.Value, SOperation.SCashState_InternalRef.Value)
    End Function

    Public Function FindNextRecycledKeycard(ByRef Keycard As GSRecycledKeycard) As Boolean
        Return Recycled.Next(Keycard)
    End Function
End Class
