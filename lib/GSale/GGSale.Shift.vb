''' <summary>
''' The cash-desk shift: a till session kept in the shift's own data base
''' (GB.GPath\Db\Company\Company-User-Model-Desk.mdb) while it is open; stopping it moves it into
''' the sale data base, where accounting reads it.
''' </summary>
Partial Public Class GGSale
    Private Central As GData.GDDataBase
    Private Shift As GData.GDDataBase
    Private ShiftFile As String

    Private Shared Function ShiftFileName(ByVal CompanyCode As GBasic.GBString, ByVal UserCode As GBasic.GBString, ByVal CashDeskModelCode As GBasic.GBString, ByVal CashDeskCode As GBasic.GBString) As String
        Dim GB As GBasic.GGBasic = New GBasic.GBGlobal().GB
        Return (GB.GPath & "\Db\" & CompanyCode.Value & "\" & CompanyCode.Value & "-" & UserCode.Value & "-" & CashDeskModelCode.Value & "-" & CashDeskCode.Value & ".mdb").Replace("\", "/")
    End Function

    Private Function OpenShift(ByVal FileName As String) As Boolean
        If Not Init() Then Return False
        DisconnectSCashState()
        Central = DataBase
        Shift = New GData.GDDataBase
        ShiftFile = FileName
        DataBase = Shift
        Return Shift.Open(FileName, SchemaFile)
    End Function

    ''' <summary>Makes the open session of this user, model and desk the current one; False when there is none.</summary>
    Public Function GetCurrentSCashState(ByVal CompanyCode As GBasic.GBString, ByVal UserCode As GBasic.GBString, ByVal CashDeskModelCode As GBasic.GBString, ByVal CashDeskCode As GBasic.GBString) As Boolean
        Dim FileName As String = ShiftFileName(CompanyCode, UserCode, CashDeskModelCode, CashDeskCode)
        If Not IO.File.Exists(FileName) OrElse Not OpenShift(FileName) Then Return False
        Dim Rows = DataBase.Query("SELECT * FROM SCashState WHERE CompanyCode=@p0 AND UserCode=@p1 AND CashDeskModelCode=@p2 AND CashDeskCode=@p3 AND (Status & @p4)=0 ORDER BY CreationDate DESC",
            CompanyCode.Value, UserCode.Value, CashDeskModelCode.Value, CashDeskCode.Value, CInt(GDeclaration.ECashStateStatus.Validated))
        If Rows.Count = 0 Then Return False
        SCashState = New GSCashState
        GData.GDDataBase.Fill(Rows(0), SCashState)
        Return True
    End Function

    ''' <summary>Opens a new session for this user, model and desk, and makes it the current one.</summary>
    Public Function CreateCurrentSCashState(ByVal CompanyCode As GBasic.GBString, ByVal UserCode As GBasic.GBString, ByVal CashDeskModelCode As GBasic.GBString, ByVal CashDeskCode As GBasic.GBString) As Boolean
        If Not OpenShift(ShiftFileName(CompanyCode, UserCode, CashDeskModelCode, CashDeskCode)) Then Return False
        SCashState = New GSCashState
        SCashState.CompanyCode.Value = CompanyCode.Value
        SCashState.InternalRef.Value = Now.ToString("yyyyMMddHHmmssfff")
        SCashState.UserCode.Value = UserCode.Value
        SCashState.CashDeskModelCode.Value = CashDeskModelCode.Value
        SCashState.CashDeskCode.Value = CashDeskCode.Value
        SCashState.PositionNumber = 1
        SCashState.CreationDate.Value = Now
        Return DataBase.Insert("SCashState", SCashState)
    End Function

    ''' <summary>
    ''' Closes the current session under AccountingDate, at the next free position of its user, model
    ''' and desk on that day; Transfer moves it, with its operations and their more-info, into the sale
    ''' data base, which becomes the current one again.
    ''' </summary>
    Public Function StopCashDesk(ByVal AccountingDate As GBasic.GBDate, ByVal Transfer As Boolean) As Boolean
        If Shift Is Nothing Then Return False
        SCashState.AccountingDate.Value = AccountingDate.Value.Date
        Dim Last = Central.Query("SELECT COALESCE(MAX(PositionNumber),0) AS P FROM SCashState WHERE CompanyCode=@p0 AND UserCode=@p1 AND CashDeskModelCode=@p2 AND CashDeskCode=@p3 AND AccountingDate=@p4 AND InternalRef<>@p5",
            SCashState.CompanyCode.Value, SCashState.UserCode.Value, SCashState.CashDeskModelCode.Value, SCashState.CashDeskCode.Value, SCashState.AccountingDate.Value, SCashState.InternalRef.Value)
        SCashState.PositionNumber = CShort(Convert.ToInt32(Last(0)("P")) + 1)
        SCashState.Status = SCashState.Status Or GDeclaration.ECashStateStatus.Validated
        Dim Rows = DataBase.Query("SELECT COALESCE(MIN(NumFirstTicket),0) AS F, COALESCE(MAX(NumFirstTicket),0) AS L FROM SOperation WHERE CompanyCode=@p0 AND SCashState_InternalRef=@p1 AND OperationType=@p2", SCashState.CompanyCode.Value, SCashState.InternalRef.Value, CInt(GDeclaration.EOperation.Sale))
        SCashState.NumFirstTicket = Convert.ToDouble(Rows(0)("F"))
        SCashState.NumLastTicket = Convert.ToDouble(Rows(0)("L"))
        DataBase.Execute("UPDATE SCashState SET AccountingDate=@p0, Status=@p1, NumFirstTicket=@p2, NumLastTicket=@p3, PositionNumber=@p6 WHERE CompanyCode=@p4 AND InternalRef=@p5", SCashState.AccountingDate.Value, SCashState.Status, SCashState.NumFirstTicket, SCashState.NumLastTicket, SCashState.CompanyCode.Value, SCashState.InternalRef.Value, SCashState.PositionNumber)
        If Not Transfer Then Return True
        DataBase = Central
        DataBase.Execute("ATTACH DATABASE @p0 AS shift", ShiftFile)
        Try
            For Each T As String() In {New String() {"SCashState", "InternalRef"}, New String() {"SOperation", "SCashState_InternalRef"}, New String() {"SSaleMoreInfo", "SCashState_InternalRef"}}
                DataBase.Execute("DELETE FROM main." & T(0) & " WHERE CompanyCode=@p0 AND " & T(1) & "=@p1", SCashState.CompanyCode.Value, SCashState.InternalRef.Value)
                DataBase.Execute("INSERT INTO main." & T(0) & " SELECT * FROM shift." & T(0) & " WHERE CompanyCode=@p0 AND " & T(1) & "=@p1", SCashState.CompanyCode.Value, SCashState.InternalRef.Value)
            Next
        Finally
            DataBase.Execute("DETACH DATABASE shift")
        End Try
        Return True
    End Function

    ''' <summary>Leaves the shift's data base (closed, so its file may go); the current session stays known.</summary>
    Public Sub DisconnectSCashState()
        If Shift Is Nothing Then Return
        Shift.Connection.Dispose()
        Shift = Nothing
        DataBase = Central
    End Sub

    ''' <summary>The current session's last operation.</summary>
    Public Function FindLastOperation(ByRef SOperation As GSOperation) As Boolean
        Dim Rows = DataBase.Query("SELECT * FROM SOperation WHERE CompanyCode=@p0 AND SCashState_InternalRef=@p1 ORDER BY InternalRef DESC LIMIT 1", SCashState.CompanyCode.Value, SCashState.InternalRef.Value)
        If Rows.Count = 0 Then Return False
        GData.GDDataBase.Fill(Rows(0), SOperation)
        Return True
    End Function

    ''' <summary>
    ''' Writes the operation into the current session, in place of the one with its InternalRef;
    ''' a new operation takes the session's keys and the time.
    ''' </summary>
    Public Function AddNewUpdateSOperation(ByVal SOperation As GSOperation, ByVal PositionNumber As Integer, ByVal GCommit As Boolean) As Boolean
        SOperation.CompanyCode.Value = SCashState.CompanyCode.Value
        SOperation.SCashState_InternalRef.Value = SCashState.InternalRef.Value
        SOperation.UserCode.Value = SCashState.UserCode.Value
        SOperation.CashDeskModelCode.Value = SCashState.CashDeskModelCode.Value
        SOperation.CashDeskCode.Value = SCashState.CashDeskCode.Value
        If SOperation.OperationDate.DateIsNull Then SOperation.OperationDate.Value = Now
        DataBase.Execute("DELETE FROM SOperation WHERE CompanyCode=@p0 AND SCashState_InternalRef=@p1 AND InternalRef=@p2", SOperation.CompanyCode.Value, SOperation.SCashState_InternalRef.Value, SOperation.InternalRef)
        Return DataBase.Insert("SOperation", SOperation)
    End Function
End Class
