''' <summary>
''' Persists a single LastCall date in the Notification table, read by Find and written back by
''' Update, which also refreshes GDataProxy._notification.
''' </summary>
Public Class GNotificationLastCall
    Public LastCall As Date

    Public Function Update() As Boolean
        Dim MyRequest As String
        Dim GoodTransaction As Boolean

        ' There is no WHERE clause, so every row's LastCall is set.
        MyRequest = "UPDATE Notification SET LastCall=" & GBasic.GBDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType, LastCall)

        GoodTransaction = GGlobal.MDB.BeginTransaction
        If GoodTransaction Then
            GoodTransaction = GGlobal.MDB.ExecuteQuery(MyRequest)
        End If
        GGlobal.MDB.EndTransaction(GoodTransaction)

        ' GDataProxy._notification is replaced only when the write succeeded.
        If GoodTransaction Then GDataProxy._notification = Me

        Return GoodTransaction
    End Function

    Friend Shared Function Find() As GNotificationLastCall
        Dim MyResult As GBasic.GMDBResultSet = Nothing
        Dim SQL As String

        SQL = "SELECT * FROM Notification"

        If Not GGlobal.MDB.ExecuteQueryWithResultNoNbr(SQL, MyResult) Then
            Return Nothing
        Else
            ' An empty table records a fatal error before returning Nothing, while a failed query
            ' returns Nothing without one.
            If MyResult.EOF Then
                GGlobal.GB.Error.InitWithString("Table Notification not found in DALTALIN", GBasic.GDeclaration.EErrorLevel.elFatalError, "GNotification", System.Reflection.MethodBase.GetCurrentMethod().Name)
                Return Nothing
            End If

            Dim res = New GNotificationLastCall()
            ' The column value is decoded through a GBDate wrapper, and only its Value is kept.
            Dim lastCallVb = New GBasic.GBDate()
            lastCallVb.SQLToVB(MyResult.rdoColumns.Item("LastCall").Value)
            res.LastCall = lastCallVb.Value

            Return res
        End If

    End Function
End Class
