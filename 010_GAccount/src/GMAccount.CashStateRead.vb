' Steps through the class's shared MyResultCashState result set one row at a time, copying each
' row's columns into a GCashState. FindNextCashState moves the cursor and, once it passes the last
' row, closes the result set and returns False; otherwise InitCashState fills the caller's object
' and it returns True.
Imports GBasic.GConstante


Partial Public Class GMAccount


    Public Function FindNextCashState(ByVal CompanyCode As GBasic.GBString, ByVal ADate As GBasic.GBDate, ByRef CashState As GCashState) As Boolean
        Dim bResult As Boolean

        bResult = True

        ' The cursor moves before the read, so the row that is current on entry is not returned by
        ' this call.
        MyResultCashState.MoveNext()

        If MyResultCashState.EOF Then
            ' The result set is closed as soon as the rows run out, so it must be opened again
            ' before further calls.
            MyResultCashState.Close()
            bResult = False
        End If

        If bResult Then
            InitCashState(MyResultCashState, CashState)
        End If


        Return bResult
    End Function

    ''' <summary>
    ''' Overwrites the fields of CashState in place from the current row. Each field reads the
    ''' column of the same name, except IsAlreadySent, which reads BAlreadySent.
    ''' </summary>
    Private Sub InitCashState(ByVal MyResult As GBasic.GMDBResultSet, ByRef CashState As GCashState)
        CashState.CompanyCode.SQLToVB(MyResult.rdoColumns("CompanyCode").Value)
        CashState.InternalRef.SQLToVB(MyResult.rdoColumns("InternalRef").Value)
        CashState.UserCode.SQLToVB(MyResult.rdoColumns("UserCode").Value)
        CashState.CashDeskCode.SQLToVB(MyResult.rdoColumns("CashDeskCode").Value)
        CashState.CashDeskModelCode.SQLToVB(MyResult.rdoColumns("CashDeskModelCode").Value)
        ' Numeric and date fields take the column value directly rather than going through
        ' SQLToVB.
        CashState.PositionNumber = MyResult.rdoColumns("PositionNumber").Value
        CashState.AccountingDate.Value = MyResult.rdoColumns("AccountingDate").Value
        CashState.CreationDate.Value = MyResult.rdoColumns("CreationDate").Value
        CashState.NumFirstTicket = MyResult.rdoColumns("NumFirstTicket").Value
        CashState.NumLastTicket = MyResult.rdoColumns("NumLastTicket").Value
        CashState.StartCash.Value = MyResult.rdoColumns("StartCash").Value
        CashState.StartCashCurrency.SQLToVB(MyResult.rdoColumns("StartCashCurrency").Value)
        CashState.StartCashRemark.SQLToVB(MyResult.rdoColumns("StartCashRemark").Value)
        CashState.Status = MyResult.rdoColumns("Status").Value
        CashState.FirstAdjustTransaction = MyResult.rdoColumns("FirstAdjustTransaction").Value
        ' Unlike the other SQLToVB calls, this one passes the column object itself together with
        ' the database base type.
        CashState.IsAlreadySent.SQLToVB(MyResult.rdoColumns("BAlreadySent"), GGlobal.MDB.BaseType)
        CashState.Signature.SQLToVB(MyResult.rdoColumns("Signature").Value)
    End Sub

End Class
