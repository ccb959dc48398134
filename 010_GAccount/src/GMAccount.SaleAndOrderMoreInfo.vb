' Writes, removes and reads the extra-information rows attached to sale and order operations in
' SaleMoreInfo and OrderMoreInfo. It also overwrites the Info of such rows, and of PaymentMoreInfo
' rows, over a date range, and inserts OrderOperation rows. Every method builds its SQL as a
' string from the operation key (company code, cash state ref, internal ref), runs it through MDB
' and returns True on success. Write methods take a commit flag: True wraps the single statement
' in its own transaction, and False leaves that to a caller that already opened one, as
' DeletePersonalMoreInfo does for its three helpers. Each FindFirst/FindNext pair shares a
' class-level result set, so FindFirst must run before FindNext, and only one walk per pair can be
' open at a time.
Option Strict Off
Option Explicit On

Imports GBasic
Imports GSale
Imports GDCBlock.GBusinessManager

Partial Public Class GMAccount

    ''' <summary>
    ''' Removes the rows linking one sale operation to one MoreInfo company code and code. Every
    ''' matching row goes, so duplicate links of the same code are deleted together. It returns
    ''' False and fills GAI.Error when the transaction cannot be opened or the statement fails.
    ''' </summary>
    Public Function UnLinkSaleMoreInfo(ByVal SaleOperation As GSaleOperation, _
                                    ByVal MoreInfoCompanyCode As GBasic.GBString, _
                                    ByVal MoreInfoCode As GBasic.GBString, ByVal GCommit As Boolean) As Boolean

        Dim SQLstring As String
        Dim GResult As Boolean
        ' GResult starts True so that, when GCommit is False and no transaction call is made, the
        ' delete still runs.
        GResult = True

        SQLstring = " DELETE FROM SaleMoreInfo "
        ' The key columns are followed directly by VBtoSQLEgal with no operator written here,
        ' while the numeric InternalRef gets an explicit '='; keep this shape when adding
        ' conditions.
        SQLstring = SQLstring & " WHERE SaleOperation_CompanyCode" & SaleOperation.CompanyCode.VBtoSQLEgal
        SQLstring = SQLstring & " AND SaleOperation_CashStateRef" & SaleOperation.CashState_InternalRef.VBtoSQLEgal
        SQLstring = SQLstring & " AND SaleOperation_InternalRef=" & SaleOperation.InternalRef
        SQLstring = SQLstring & " AND MoreInfoCompanyCode" & MoreInfoCompanyCode.VBtoSQLEgal
        SQLstring = SQLstring & " AND MoreInfoCode" & MoreInfoCode.VBtoSQLEgal

        ' With GCommit False nothing is opened or closed here, so the statement runs inside
        ' whatever transaction the caller owns.
        If GCommit Then
            GResult = MDB.BeginTransaction()
        End If
        If GResult Then GResult = MDB.ExecuteQuery(SQLstring)
        If GCommit Then
            ' EndTransaction receives the outcome of the query, so a failed delete is passed to it
            ' rather than skipped.
            MDB.EndTransaction(GResult)
        End If
        If Not GResult Then
            'Control error
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "UnLinkSaleMoreInfo"
            ' Info reads like 'C1 12 345': company code, cash state ref and internal ref separated
            ' by spaces.
            GAI.Error.Info = SaleOperation.CompanyCode.Value & " " & SaleOperation.CashState_InternalRef.Value & " " & SaleOperation.InternalRef
        End If

        UnLinkSaleMoreInfo = GResult

    End Function

    ''' <summary>
    ''' Uses the same operation key filter as UnLinkSaleMoreInfo without the MoreInfo conditions, so
    ''' every extra-info row of the sale operation is removed whatever its code.
    ''' </summary>
    Public Function DeleteAllLinkSaleMoreInfo(ByVal SaleOperation As GSaleOperation, ByVal GCommit As Boolean) As Boolean

        Dim SQLstring As String
        Dim GResult As Boolean
        GResult = True

        SQLstring = " DELETE FROM SaleMoreInfo "
        SQLstring = SQLstring & " WHERE SaleOperation_CompanyCode" & SaleOperation.CompanyCode.VBtoSQLEgal
        SQLstring = SQLstring & " AND SaleOperation_CashStateRef" & SaleOperation.CashState_InternalRef.VBtoSQLEgal
        SQLstring = SQLstring & " AND SaleOperation_InternalRef=" & SaleOperation.InternalRef

        If GCommit Then
            GResult = MDB.BeginTransaction()
        End If
        If GResult Then GResult = MDB.ExecuteQuery(SQLstring)
        If GCommit Then
            MDB.EndTransaction(GResult)
        End If
        If Not GResult Then
            'Control error
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "DeleteAllLinkSaleMoreInfo"
            GAI.Error.Info = SaleOperation.CompanyCode.Value & " " & SaleOperation.CashState_InternalRef.Value & " " & SaleOperation.InternalRef
        End If

        DeleteAllLinkSaleMoreInfo = GResult

    End Function

    ''' <summary>
    ''' Overwrites the Info of one MoreInfo code across sales, orders and payments in a date range,
    ''' inside one transaction opened here. The helpers are called with commit False so they run
    ''' inside this transaction. Each step runs only if the previous one succeeded, and the three
    ''' updates end together under a single EndTransaction call.
    ''' </summary>
    Friend Function DeletePersonalMoreInfo(ByVal CompanyCode As String, ByVal code As String, ByVal StartDate As GBasic.GBDate, ByVal EndDate As GBasic.GBDate) As Boolean

        Dim gResult As Boolean = True

        ' If BeginTransaction fails, none of the three steps run and EndTransaction is still
        ' called with False.
        gResult = MDB.BeginTransaction()

        '1. Delete Sale
        If gResult Then gResult = DeleteSalePersonalInfo(CompanyCode, code, StartDate, EndDate, False)
        '2. Delete Order
        If gResult Then gResult = DeleteOrderPersonalInfo(CompanyCode, code, StartDate, EndDate, False)
        '3. Delete Payment
        If gResult Then gResult = DeletePaymentPersonalInfo(CompanyCode, code, StartDate, EndDate, False)

        MDB.EndTransaction(gResult)
        Return gResult

    End Function

    ''' <summary>
    ''' Overwrites Info with the fixed text 'XXXX' instead of deleting rows, so the links stay in
    ''' place and only their content is replaced. Rows are chosen by MoreInfo company code and code.
    ''' Their sale operation's EndValidityDate must also lie between StartDate and EndDate, both
    ''' bounds inclusive, so an operation ending exactly on EndDate is included.
    ''' </summary>
    Private Function DeleteSalePersonalInfo(ByVal CompanyCode As String, ByVal code As String, ByVal StartDate As GBasic.GBDate, ByVal EndDate As GBasic.GBDate, ByVal commit As Boolean) As Boolean

        Dim gResult As Boolean = True

        Dim SQLstring As String

        SQLstring = "UPDATE SaleMoreInfo SET Info = 'XXXX' WHERE MoreInfoCompanyCode" & New GBString(CompanyCode).VBtoSQLEgal
        SQLstring = SQLstring & " AND MoreInfoCode" & New GBString(code).VBtoSQLEgal
        ' The subquery joins each SaleMoreInfo row to its sale operation on the three key columns
        ' so the date test can use the operation's EndValidityDate; the outer statement then
        ' matches on SaleMoreInfo.InternalRef.
        SQLstring = SQLstring & " AND InternalRef IN"
        SQLstring = SQLstring & " (SELECT SM.InternalRef FROM SaleMoreInfo SM INNER JOIN SaleOperation SO on SM.SaleOperation_CompanyCode = SO.CompanyCode"
        SQLstring = SQLstring & " AND SM.SaleOperation_CashStateRef = SO.CashState_InternalRef AND SM.SaleOperation_InternalRef = SO.InternalRef"
        ' Both bounds are rendered through DateTimeVBtoSQL with MDB.BaseType, so the literal
        ' depends on the database type MDB reports.
        SQLstring = SQLstring & " WHERE SO.EndValidityDate >=" & StartDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & " AND SO.EndValidityDate <=" & EndDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & ")"

        If commit Then
            gResult = MDB.BeginTransaction
        End If
        If gResult Then
            gResult = MDB.ExecuteQuery(SQLstring)
        End If
        If commit Then
            MDB.EndTransaction(gResult)
        End If

        If Not gResult Then
            'Control error
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "DeleteSalePersonalInfo"
            ' Unlike the link methods, the error Info carries only the company code and code,
            ' since no single operation is involved.
            GAI.Error.Info = CompanyCode & " " & code
        End If

        Return gResult

    End Function
    ''' <summary>
    ''' Mirrors DeleteSalePersonalInfo on OrderMoreInfo, selecting rows whose order operation's
    ''' EndValidityDate falls inside the inclusive range.
    ''' </summary>
    Private Function DeleteOrderPersonalInfo(ByVal CompanyCode As String, ByVal code As String, ByVal StartDate As GBasic.GBDate, ByVal EndDate As GBasic.GBDate, ByVal commit As Boolean) As Boolean

        Dim gResult As Boolean = True
        Dim SQLstring As String

        SQLstring = " UPDATE OrderMoreInfo SET Info = 'XXXX'"
        SQLstring = SQLstring & " WHERE MoreInfoCompanyCode" & New GBString(CompanyCode).VBtoSQLEgal
        SQLstring = SQLstring & " AND MoreInfoCode" & New GBString(code).VBtoSQLEgal
        SQLstring = SQLstring & " AND InternalRef IN"
        SQLstring = SQLstring & " (SELECT OM.InternalRef FROM OrderMoreInfo OM INNER JOIN OrderOperation OO on OM.OrderOperation_CompanyCode = OO.CompanyCode"
        SQLstring = SQLstring & " AND OM.OrderOperation_CashStateRef = OO.CashState_InternalRef AND OM.OrderOperation_InternalRef = OO.InternalRef"
        SQLstring = SQLstring & " WHERE OO.EndValidityDate >=" & StartDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & " AND OO.EndValidityDate <=" & EndDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & ")"

        If commit Then
            ' Only opens its own transaction when called with commit True; DeletePersonalMoreInfo
            ' passes False.
            gResult = MDB.BeginTransaction
        End If
        If gResult Then
            gResult = MDB.ExecuteQuery(SQLstring)
        End If

        If commit Then
            MDB.EndTransaction(gResult)
        End If

        If Not gResult Then
            'Control error
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "DeleteOrderPersonalInfo"
            GAI.Error.Info = CompanyCode & " " & code
        End If

        DeleteOrderPersonalInfo = gResult
    End Function

    ''' <summary>
    ''' Payment rows are chosen differently. They are matched through PaymentOperation_CashStateRef,
    ''' which must be the InternalRef of a CashState whose AccountingDate lies within the inclusive
    ''' range, instead of through an operation's validity date.
    ''' </summary>
    Private Function DeletePaymentPersonalInfo(ByVal CompanyCode As String, ByVal code As String, ByVal StartDate As GBasic.GBDate, ByVal EndDate As GBasic.GBDate, ByVal commit As Boolean) As Boolean
        Dim gResult As Boolean = True
        Dim SQLstring As String

        SQLstring = " UPDATE PaymentMoreInfo SET Info = 'XXXX'"
        SQLstring = SQLstring & " WHERE MoreInfoCompanyCode" & New GBString(CompanyCode).VBtoSQLEgal
        SQLstring = SQLstring & " AND MoreInfoCode" & New GBString(code).VBtoSQLEgal
        SQLstring = SQLstring & " AND PaymentOperation_CashStateRef IN"
        ' The subquery reads CashState directly, so the range applies to the cash state's
        ' accounting date.
        SQLstring = SQLstring & " (SELECT InternalRef FROM CashState WHERE AccountingDate >=" & StartDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & " AND AccountingDate <=" & EndDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & ")"

        If commit Then
            gResult = MDB.BeginTransaction
        End If
        If gResult Then
            gResult = MDB.ExecuteQuery(SQLstring)
        End If

        If commit Then
            MDB.EndTransaction(gResult)
        End If

        If Not gResult Then
            'Control error
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "DeletePaymentPersonalInfo"
            GAI.Error.Info = CompanyCode & " " & code
        End If

        DeletePaymentPersonalInfo = gResult
    End Function

    ''' <summary>
    ''' Inserts one OrderMoreInfo row for the order operation. The caller supplies the row's own
    ''' InternalRef as well as Info, Quantity and NumOrder. No check is made here for an existing
    ''' row with the same code or NumOrder.
    ''' </summary>
    Public Function LinkOrderMoreInfo(ByVal OrderOperation As GOrderOperation, _
                                    ByVal MoreInfoCompanyCode As GBasic.GBString, _
                                    ByVal MoreInfoCode As GBasic.GBString, _
                                    ByVal InternalRef As Double, ByVal Info As GBasic.GBString, ByVal Quantity As Short, ByVal NumOrder As Short, ByVal GCommit As Boolean) As Boolean

        Dim SQLstring As String
        Dim GResult As Boolean
        GResult = True
        SQLstring = " INSERT INTO OrderMoreInfo(OrderOperation_CompanyCode,OrderOperation_CashStateRef,"
        SQLstring = SQLstring & "OrderOperation_InternalRef,MoreInfoCompanyCode,MoreInfoCode,InternalRef,Info,Quantity,NumOrder)"
        ' Insert values use VBtoSQL, not the VBtoSQLEgal used in WHERE clauses. The column list
        ' and the value order must stay aligned one for one.
        SQLstring = SQLstring & " VALUES (" & OrderOperation.CompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.CashState_InternalRef.VBtoSQL
        ' Numeric fields such as InternalRef, Quantity and NumOrder are appended as plain text
        ' without quoting.
        SQLstring = SQLstring & "," & OrderOperation.InternalRef
        SQLstring = SQLstring & "," & MoreInfoCompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & MoreInfoCode.VBtoSQL
        SQLstring = SQLstring & "," & InternalRef
        SQLstring = SQLstring & "," & Info.VBtoSQL
        SQLstring = SQLstring & "," & Quantity
        SQLstring = SQLstring & "," & NumOrder
        SQLstring = SQLstring & ")"
        If GCommit Then
            GResult = MDB.BeginTransaction()
        End If
        If GResult Then GResult = MDB.ExecuteQuery(SQLstring)
        If GCommit Then
            MDB.EndTransaction(GResult)
        End If
        If Not GResult Then
            'Control error
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "LinkOrderMoreInfo"
            GAI.Error.Info = OrderOperation.CompanyCode.Value & " " & OrderOperation.CashState_InternalRef.Value & " " & OrderOperation.InternalRef
        End If

        LinkOrderMoreInfo = GResult

    End Function

    ''' <summary>
    ''' Order-side counterpart of UnLinkSaleMoreInfo: deletes all OrderMoreInfo rows of this
    ''' operation carrying the given MoreInfo company code and code.
    ''' </summary>
    Public Function UnLinkOrderMoreInfo(ByVal OrderOperation As GOrderOperation, _
                                    ByVal MoreInfoCompanyCode As GBasic.GBString, _
                                    ByVal MoreInfoCode As GBasic.GBString, ByVal GCommit As Boolean) As Boolean

        Dim SQLstring As String
        Dim GResult As Boolean
        GResult = True

        SQLstring = " DELETE FROM OrderMoreInfo "
        SQLstring = SQLstring & " WHERE OrderOperation_CompanyCode" & OrderOperation.CompanyCode.VBtoSQLEgal
        SQLstring = SQLstring & " AND OrderOperation_CashStateRef" & OrderOperation.CashState_InternalRef.VBtoSQLEgal
        SQLstring = SQLstring & " AND OrderOperation_InternalRef=" & OrderOperation.InternalRef
        SQLstring = SQLstring & " AND MoreInfoCompanyCode" & MoreInfoCompanyCode.VBtoSQLEgal
        SQLstring = SQLstring & " AND MoreInfoCode" & MoreInfoCode.VBtoSQLEgal

        If GCommit Then
            GResult = MDB.BeginTransaction()
        End If
        If GResult Then GResult = MDB.ExecuteQuery(SQLstring)
        If GCommit Then
            MDB.EndTransaction(GResult)
        End If
        If Not GResult Then
            'Control error
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "UnLinkOrderMoreInfo"
            GAI.Error.Info = OrderOperation.CompanyCode.Value & " " & OrderOperation.CashState_InternalRef.Value & " " & OrderOperation.InternalRef
        End If

        UnLinkOrderMoreInfo = GResult

    End Function

    ''' <summary>
    ''' Deletes every OrderMoreInfo row of the order operation regardless of code; callers inside a
    ''' larger unit of work pass GCommit False.
    ''' </summary>
    Public Function DeleteAllLinkOrderMoreInfo(ByVal OrderOperation As GOrderOperation, ByVal GCommit As Boolean) As Boolean

        Dim SQLstring As String
        Dim GResult As Boolean
        GResult = True

        SQLstring = " DELETE FROM OrderMoreInfo "
        SQLstring = SQLstring & " WHERE OrderOperation_CompanyCode" & OrderOperation.CompanyCode.VBtoSQLEgal
        SQLstring = SQLstring & " AND OrderOperation_CashStateRef" & OrderOperation.CashState_InternalRef.VBtoSQLEgal
        SQLstring = SQLstring & " AND OrderOperation_InternalRef=" & OrderOperation.InternalRef

        If GCommit Then
            GResult = MDB.BeginTransaction()
        End If
        If GResult Then GResult = MDB.ExecuteQuery(SQLstring)
        If GCommit Then
            MDB.EndTransaction(GResult)
        End If
        If Not GResult Then
            'Control error
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "DeleteAllLinkOrderMoreInfo"
            GAI.Error.Info = OrderOperation.CompanyCode.Value & " " & OrderOperation.CashState_InternalRef.Value & " " & OrderOperation.InternalRef
        End If

        DeleteAllLinkOrderMoreInfo = GResult

    End Function


    ''' <summary>
    ''' Starts a walk over the sale operation's extra-info rows and returns the first one through
    ''' the output parameters. The result set is kept in LinkSaleMoreInfoResult for
    ''' FindNextLinkSaleMoreInfo. MoreInfoCompanyCode does not filter the query;
    ''' InitLinkSaleMoreInfo loads the row's value into it.
    ''' </summary>
    Public Function FindFirstLinkSaleMoreInfo(ByVal SaleOperation As GSaleOperation, ByVal MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef Info As GBasic.GBString, ByRef Quantity As Short, ByRef NumOrder As Short, Optional ByVal SearchNumOrder As Short = 0) As Boolean

        Dim SQLstring As String
        Dim GResult As Boolean
        Dim Nbr As Integer
        GResult = True

        SQLstring = " SELECT MoreInfoCompanyCode, MoreInfoCode, Info, Quantity, NumOrder"
        SQLstring = SQLstring & " FROM SaleMoreInfo "
        SQLstring = SQLstring & " WHERE SaleOperation_CompanyCode" & SaleOperation.CompanyCode.VBtoSQLEgal
        SQLstring = SQLstring & " AND SaleOperation_CashStateRef" & SaleOperation.CashState_InternalRef.VBtoSQLEgal
        SQLstring = SQLstring & " AND SaleOperation_InternalRef=" & SaleOperation.InternalRef

        ' A SearchNumOrder of 0 (the default) or less returns all rows of the operation. A
        ' positive value such as 3 appends ' AND NumOrder=3' and narrows the walk to that order
        ' number.
        If SearchNumOrder > 0 Then
            SQLstring = SQLstring & " AND NumOrder=" & SearchNumOrder
        End If

        ' No ORDER BY is given, so the sequence of rows is whatever the database returns.
        GResult = MDB.ExecuteQueryWithResult(SQLstring, LinkSaleMoreInfoResult, Nbr)

        ' Nbr receives the row count. When it is 0 the result set is closed at once and False is
        ' returned, so FindNext must not be called after a False here.
        If Nbr = 0 Then
            If Not LinkSaleMoreInfoResult Is Nothing Then LinkSaleMoreInfoResult.Close()
            GResult = False
        Else

            ' When rows exist, the returned value is the one from ExecuteQueryWithResult, and the
            ' outputs hold the first row.
            InitLinkSaleMoreInfo(MoreInfoCompanyCode, MoreInfoCode, Info, Quantity, NumOrder)

        End If

        FindFirstLinkSaleMoreInfo = GResult

    End Function

    ''' <summary>
    ''' Advances the shared result set one row. At EOF it closes the result set and returns False,
    ''' ending the walk. Outputs are only written when a row is available, so after False they still
    ''' hold the previous row.
    ''' </summary>
    Public Function FindNextLinkSaleMoreInfo(ByVal SaleOperation As GSaleOperation, ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef Info As GBasic.GBString, ByRef Quantity As Short, ByRef NumOrder As Short) As Boolean

        Dim GResult As Boolean

        GResult = True
        LinkSaleMoreInfoResult.MoveNext()
        If LinkSaleMoreInfoResult.EOF Then
            LinkSaleMoreInfoResult.Close()
            GResult = False
        End If

        If GResult Then

            InitLinkSaleMoreInfo(MoreInfoCompanyCode, MoreInfoCode, Info, Quantity, NumOrder)

        End If

        FindNextLinkSaleMoreInfo = GResult

    End Function

    ''' <summary>
    ''' Looks up one SaleMoreInfo row by MoreInfo code and NumOrder through a local result set, so
    ''' an ongoing FindFirst/FindNext walk is not disturbed. Only the first matching row is read,
    ''' and the MoreInfo company code is not part of the filter.
    ''' </summary>
    Public Function FindLinkSaleMoreInfoByCodeAndNumOrder(ByVal SaleOperation As GSaleOperation, _
                                                         ByVal MoreInfoCode As GBasic.GBString, ByVal NumOrder As Short, _
                                                        ByRef InternalRef As Double, ByRef Info As GBasic.GBString, ByRef Quantity As Short) As Boolean

        Dim SQLstring As String
        Dim SaleMoreInfoLine As GBasic.GMDBResultSet = Nothing

        SQLstring = " SELECT InternalRef, Info, Quantity"
        SQLstring = SQLstring & " FROM SaleMoreInfo "
        SQLstring = SQLstring & " WHERE SaleOperation_CompanyCode" & SaleOperation.CompanyCode.VBtoSQLEgal
        SQLstring = SQLstring & " AND SaleOperation_CashStateRef" & SaleOperation.CashState_InternalRef.VBtoSQLEgal
        SQLstring = SQLstring & " AND SaleOperation_InternalRef=" & SaleOperation.InternalRef
        SQLstring = SQLstring & " AND MoreInfoCode" & MoreInfoCode.VBtoSQLEgal
        SQLstring = SQLstring & " AND NumOrder=" & NumOrder

        ' When the query itself fails, False is returned before any EOF check and the outputs are
        ' left untouched.
        If Not MDB.ExecuteQueryWithResultNoNbr(SQLstring, SaleMoreInfoLine) Then
            FindLinkSaleMoreInfoByCodeAndNumOrder = False
            Exit Function
        End If

        If SaleMoreInfoLine.EOF Then
            SaleMoreInfoLine.Close()
            FindLinkSaleMoreInfoByCodeAndNumOrder = False
            Exit Function
        End If

        ' Option Strict Off lets the column Value objects be assigned straight to the Double and
        ' Short outputs through implicit conversion.
        InternalRef = SaleMoreInfoLine.rdoColumns("InternalRef").Value
        Info.SQLToVB(SaleMoreInfoLine.rdoColumns("Info").Value)
        Quantity = SaleMoreInfoLine.rdoColumns("Quantity").Value
        If Not SaleMoreInfoLine Is Nothing Then SaleMoreInfoLine.Close()
        FindLinkSaleMoreInfoByCodeAndNumOrder = True
    End Function

    ''' <summary>
    ''' Copies the current row of LinkSaleMoreInfoResult into the caller's variables. It must only
    ''' run while that result set sits on a row, which both callers ensure through their Nbr and EOF
    ''' checks.
    ''' </summary>
    Private Sub InitLinkSaleMoreInfo(ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef Info As GBasic.GBString, ByRef Quantity As Short, ByRef NumOrder As Short)

        MoreInfoCompanyCode.SQLToVB(LinkSaleMoreInfoResult.rdoColumns("MoreInfoCompanyCode").Value)
        MoreInfoCode.SQLToVB(LinkSaleMoreInfoResult.rdoColumns("MoreInfoCode").Value)
        Info.SQLToVB(LinkSaleMoreInfoResult.rdoColumns("Info").Value)
        Quantity = LinkSaleMoreInfoResult.rdoColumns("Quantity").Value
        NumOrder = LinkSaleMoreInfoResult.rdoColumns("NumOrder").Value

    End Sub

    ''' <summary>
    ''' Order-side counterpart of FindFirstLinkSaleMoreInfo, using LinkOrderMoreInfoResult. The
    ''' three OrderOperation key columns are selected too, but InitLinkOrderMoreInfo reads only the
    ''' MoreInfo fields.
    ''' </summary>
    Public Function FindFirstLinkOrderMoreInfo(ByVal OrderOperation As GOrderOperation, ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef Info As GBasic.GBString, ByRef Quantity As Short, ByRef NumOrder As Short, Optional ByVal SearchNumOrder As Short = 0) As Boolean

        Dim SQLstring As String
        Dim GResult As Boolean
        Dim Nbr As Integer
        GResult = True

        SQLstring = " SELECT OrderOperation_CompanyCode,OrderOperation_CashStateRef,OrderOperation_InternalRef"
        SQLstring = SQLstring & ",MoreInfoCompanyCode,MoreInfoCode,Info,Quantity,NumOrder"
        SQLstring = SQLstring & " FROM OrderMoreInfo"
        SQLstring = SQLstring & " WHERE OrderOperation_CompanyCode" & OrderOperation.CompanyCode.VBtoSQLEgal
        SQLstring = SQLstring & " AND OrderOperation_CashStateRef" & OrderOperation.CashState_InternalRef.VBtoSQLEgal
        SQLstring = SQLstring & " AND OrderOperation_InternalRef=" & OrderOperation.InternalRef

        If SearchNumOrder > 0 Then
            SQLstring = SQLstring & " AND NumOrder=" & SearchNumOrder
        End If

        GResult = MDB.ExecuteQueryWithResult(SQLstring, LinkOrderMoreInfoResult, Nbr)

        ' An empty result closes the shared result set and returns False, so the matching FindNext
        ' must not follow.
        If Nbr = 0 Then
            If Not LinkOrderMoreInfoResult Is Nothing Then LinkOrderMoreInfoResult.Close()
            GResult = False
        Else

            InitLinkOrderMoreInfo(MoreInfoCompanyCode, MoreInfoCode, Info, Quantity, NumOrder)

        End If

        FindFirstLinkOrderMoreInfo = GResult

    End Function

    ''' <summary>
    ''' Advances LinkOrderMoreInfoResult and, at EOF, closes it and returns False, so each
    ''' FindFirstLinkOrderMoreInfo supports one forward pass.
    ''' </summary>
    Public Function FindNextLinkOrderMoreInfo(ByVal OrderOperation As GOrderOperation, ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef Info As GBasic.GBString, ByRef Quantity As Short, ByRef NumOrder As Short) As Boolean

        Dim GResult As Boolean

        GResult = True
        LinkOrderMoreInfoResult.MoveNext()
        If LinkOrderMoreInfoResult.EOF Then
            LinkOrderMoreInfoResult.Close()
            GResult = False
        End If

        If GResult Then

            InitLinkOrderMoreInfo(MoreInfoCompanyCode, MoreInfoCode, Info, Quantity, NumOrder)

        End If

        FindNextLinkOrderMoreInfo = GResult

    End Function

    ''' <summary>
    ''' Looks up one OrderMoreInfo row by MoreInfo code and NumOrder with its own result set,
    ''' independent of the FindFirst/FindNext walk over orders; only the first match is read.
    ''' </summary>
    Public Function FindLinkOrderMoreInfoByCodeAndNumOrder(ByVal OrderOperation As GOrderOperation, _
                                                            ByVal MoreInfoCode As GBasic.GBString, ByVal NumOrder As Short, _
                                                            ByRef InternalRef As Double, ByRef Info As GBasic.GBString, ByRef Quantity As Short) As Boolean

        Dim SQLstring As String
        Dim SaleMoreInfoLine As GBasic.GMDBResultSet = Nothing

        SQLstring = " SELECT InternalRef, Info, Quantity"
        SQLstring = SQLstring & " FROM OrderMoreInfo "
        SQLstring = SQLstring & " WHERE OrderOperation_CompanyCode" & OrderOperation.CompanyCode.VBtoSQLEgal
        SQLstring = SQLstring & " AND OrderOperation_CashStateRef" & OrderOperation.CashState_InternalRef.VBtoSQLEgal
        SQLstring = SQLstring & " AND OrderOperation_InternalRef=" & OrderOperation.InternalRef
        SQLstring = SQLstring & " AND MoreInfoCode" & MoreInfoCode.VBtoSQLEgal
        SQLstring = SQLstring & " AND NumOrder=" & NumOrder

        If Not MDB.ExecuteQueryWithResultNoNbr(SQLstring, SaleMoreInfoLine) Then
            FindLinkOrderMoreInfoByCodeAndNumOrder = False
            Exit Function
        End If

        If SaleMoreInfoLine.EOF Then
            SaleMoreInfoLine.Close()
            FindLinkOrderMoreInfoByCodeAndNumOrder = False
            Exit Function
        End If

        InternalRef = SaleMoreInfoLine.rdoColumns("InternalRef").Value
        Info.SQLToVB(SaleMoreInfoLine.rdoColumns("Info").Value)
        Quantity = SaleMoreInfoLine.rdoColumns("Quantity").Value
        If Not SaleMoreInfoLine Is Nothing Then SaleMoreInfoLine.Close()
        FindLinkOrderMoreInfoByCodeAndNumOrder = True
    End Function

    ''' <summary>
    ''' Fills the outputs from the current row of LinkOrderMoreInfoResult; its callers invoke it
    ''' only after confirming a row exists.
    ''' </summary>
    Private Sub InitLinkOrderMoreInfo(ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef Info As GBasic.GBString, ByRef Quantity As Short, ByRef NumOrder As Short)

        MoreInfoCompanyCode.SQLToVB(LinkOrderMoreInfoResult.rdoColumns("MoreInfoCompanyCode").Value)
        MoreInfoCode.SQLToVB(LinkOrderMoreInfoResult.rdoColumns("MoreInfoCode").Value)
        Info.SQLToVB(LinkOrderMoreInfoResult.rdoColumns("Info").Value)
        Quantity = LinkOrderMoreInfoResult.rdoColumns("Quantity").Value
        NumOrder = LinkOrderMoreInfoResult.rdoColumns("NumOrder").Value

    End Sub
    ''' <summary>
    ''' Inserts one OrderOperation row with 47 columns listed in the same order as the 47 values
    ''' that follow. A column added to one list must be added at the same position in the other.
    ''' </summary>
    Public Function AddNewOrderOperation(ByVal OrderOperation As GOrderOperation, ByVal GCommit As Boolean) As Boolean
        Dim SQLstring As String
        Dim GResult As Boolean

        GResult = True

        SQLstring = " INSERT INTO OrderOperation (CompanyCode,CashState_InternalRef,InternalRef,CashDeskCode,"
        SQLstring = SQLstring & " CashDeskModelCode,UserCode,TransactionCode,OperationDate,OperationType,"
        SQLstring = SQLstring & " StartValidityDate,EndValidityDate,Amount,Difference,RateTax,DiscountRate,"
        SQLstring = SQLstring & " TicketCompanyCode,TicketCode,TicketMinUnit,TicketQuantity,TicketUsage,TicketPrice,"
        SQLstring = SQLstring & " CurrencyTicketPrice,CurrencyAmount,CurrencyCode,NumControlTicket,NumFirstTicket,PriceGroupCompanyCode,"
        SQLstring = SQLstring & " PriceGroupCode,MainCurrencyCode,ContractCustomerCompanyCode,ContractCustomerCode,"
        SQLstring = SQLstring & " Voucher,MOrderOperation_CompanyCode,MOrderOperation_CashStateRef,"
        SQLstring = SQLstring & " MOrderOperation_InternalRef,PaymentOperation_CompanyCode,PaymentOperation_CashStateRef,"
        SQLstring = SQLstring & " PaymentOperation_InternalRef,BInvoice,BDiscount,TaxAmount,ClientCompanyCode,"
        SQLstring = SQLstring & " ClientCode,OrderCompanyCode,OrderCode,NumberOfUnit,ExternalRef)"
        SQLstring = SQLstring & " VALUES (" & OrderOperation.CompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.CashState_InternalRef.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.InternalRef
        SQLstring = SQLstring & "," & OrderOperation.CashDeskCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.CashDeskModelCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.UserCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.TransactionCode
        ' OperationDate goes through DateTimeVBtoSQL and the two validity dates through
        ' DateVBtoSQL, each given MDB.BaseType.
        SQLstring = SQLstring & "," & OrderOperation.OperationDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & OrderOperation.OperationType
        SQLstring = SQLstring & "," & OrderOperation.StartValidityDate.DateVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & OrderOperation.EndValidityDate.DateVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & OrderOperation.Amount.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.Difference.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.RateTax.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.DiscountRate.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.TicketCompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.TicketCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.TicketMinUnit
        SQLstring = SQLstring & "," & OrderOperation.TicketQuantity
        SQLstring = SQLstring & "," & OrderOperation.TicketUsage
        SQLstring = SQLstring & "," & OrderOperation.TicketPrice.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.CurrencyTicketPrice.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.CurrencyAmount.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.CurrencyCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.NumControlTicket
        SQLstring = SQLstring & "," & OrderOperation.NumFirstTicket
        SQLstring = SQLstring & "," & OrderOperation.PriceGroupCompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.PriceGroupCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.MainCurrencyCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.ContractCustomerCompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.ContractCustomerCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.Voucher.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.MOrderOperation_CompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.MOrderOperation_CashStateRef.VBtoSQL
        ' An internal ref of 0 is stored as NULL rather than 0: for example, 0 appends ',NULL'
        ' while 5 appends ',5'.
        If OrderOperation.MOrderOperation_InternalRef = 0 Then
            SQLstring = SQLstring & ",NULL"
        Else
            SQLstring = SQLstring & "," & OrderOperation.MOrderOperation_InternalRef
        End If
        SQLstring = SQLstring & "," & OrderOperation.PaymentOperation_CompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.PaymentOperation_CashStateRef.VBtoSQL
        ' Applies the same zero-to-NULL rule to the payment operation reference.
        If OrderOperation.PaymentOperation_InternalRef = 0 Then
            SQLstring = SQLstring & ",NULL"
        Else
            SQLstring = SQLstring & "," & OrderOperation.PaymentOperation_InternalRef
        End If
        ' The two Boolean-like fields are rendered with MDB.BaseType, so their SQL text depends on
        ' the database type.
        SQLstring = SQLstring & "," & OrderOperation.BInvoice.VBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & OrderOperation.BDiscount.VBtoSQL(MDB.BaseType)
        ' TaxAmount is written as NULL when DoubleIsNull reports it as null, and otherwise goes
        ' through VBtoSQL.
        If OrderOperation.TaxAmount.DoubleIsNull Then
            SQLstring = SQLstring & ",NULL"
        Else
            SQLstring = SQLstring & "," & OrderOperation.TaxAmount.VBtoSQL
        End If
        SQLstring = SQLstring & "," & OrderOperation.ClientCompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.ClientCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.OrderCompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.OrderCode.VBtoSQL
        SQLstring = SQLstring & "," & OrderOperation.NumberOfUnit
        SQLstring = SQLstring & "," & OrderOperation.ExternalRef.VBtoSQL
        SQLstring = SQLstring & ")"

        If GCommit Then
            GResult = MDB.BeginTransaction()
        End If
        If GResult Then GResult = MDB.ExecuteQuery(SQLstring)
        If GCommit Then
            MDB.EndTransaction(GResult)
        End If
        If Not GResult Then
            'Control error
            GAI.Error.Class = "GMOrderOperation"
            GAI.Error.Method = "AddNewOrderOperation"
            ' The error Info identifies the order operation by company code, cash state ref and
            ' internal ref, separated by spaces.
            GAI.Error.Info = OrderOperation.CompanyCode.Value & " " & OrderOperation.CashState_InternalRef.Value & " " & OrderOperation.InternalRef
        End If

        AddNewOrderOperation = GResult
    End Function

End Class
