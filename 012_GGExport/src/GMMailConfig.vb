''' <summary>
''' Reads and writes MailConfig rows, keyed by company, export code and user code, and turns them
''' into e-mail parameters for an export batch. FindAll loads every row for a batch through
''' InitWithResult. The two GetEMailParam methods then filter those rows by alert context and map
''' user codes to cashiers with UserCodeToCashiers. CreateEMailParam adds the company's sender and
''' server settings and joins the receivers with ToReceiverString. SendEmail is the final step: it
''' checks the returned parameters before sending. Insert and Update take a commit flag that decides
''' whether they open and end their own transaction.
''' </summary>
Friend Class GMMailConfig

    ''' <summary>
    ''' InitWithResult reads columns by name, so their order here does not matter, but every column
    ''' it reads must appear in this list.
    ''' </summary>
    Private Const FieldList As String = "CompanyCode, ExportCode, UserCode, MailUsage, MailResult"


    ''' <summary>
    ''' Returns an empty list, not Nothing, when the query fails or no row matches, so callers can
    ''' apply LINQ to the result directly.
    ''' </summary>
    Private Function FindAll(ByVal batch As GBatch) As System.Collections.Generic.List(Of GMailConfig)
        Dim ret = New List(Of GMailConfig)

        Dim Result As GBasic.GMDBResultSet = Nothing
        Dim SQL As String = "SELECT " & FieldList
        SQL = SQL & " FROM MailConfig"
        ' The column name is followed directly by the output of VBtoSQLEgal, so that call must
        ' supply the comparison operator as well as the value.
        SQL = SQL & " WHERE CompanyCode" & batch.CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND ExportCode" & batch.Code.VBtoSQLEgal

        ' Uses the query variant without a row count because the loop below stops on EOF instead.
        Dim OK As Boolean = GGlobal.MDB.ExecuteQueryWithResultNoNbr(SQL, Result)

        If OK Then
            Dim MailConfig As GMailConfig

            Do While Not Result.EOF
                MailConfig = New GMailConfig
                Me.InitWithResult(Result, MailConfig)
                ret.Add(MailConfig)
                Result.MoveNext()
            Loop
        End If

        Return ret
    End Function

    ''' <summary>
    ''' Succeeds only when exactly one row matches; zero or several matches return False and leave
    ''' MailConfig untouched. The caller must pass an existing instance, which is filled in place.
    ''' </summary>
    Public Function Find(ByVal Company As GBasic.GBString, ByVal BatchCode As GBasic.GBString, ByVal User As GBasic.GBString, ByVal MailConfig As GMailConfig) As Boolean

        Dim Result As GBasic.GMDBResultSet = Nothing
        Dim NumRows As Integer
        Dim SQL As String = "SELECT " & FieldList
        SQL = SQL & " FROM MailConfig"
        SQL = SQL & " WHERE CompanyCode" & Company.VBtoSQLEgal
        SQL = SQL & " AND ExportCode" & BatchCode.VBtoSQLEgal
        SQL = SQL & " AND UserCode" & User.VBtoSQLEgal

        Dim OK As Boolean = GGlobal.MDB.ExecuteQueryWithResult(SQL, Result, NumRows)

        OK = OK And (NumRows = 1)

        If OK Then
            InitWithResult(Result, MailConfig)
        End If

        Return OK
    End Function

    ''' <summary>
    ''' When commit is True, the method begins its own transaction and ends it with its own result.
    ''' When it is False, the caller owns the transaction. If BeginTransaction fails, the insert is
    ''' skipped and False is returned.
    ''' </summary>
    Public Function Insert(ByVal MailConfig As GMailConfig, ByVal commit As Boolean) As Boolean

        Dim success As Boolean = True
        If commit Then
            success = GGlobal.MDB.BeginTransaction
        End If

        If success Then

            Dim SQL As String = "INSERT INTO MailConfig (CompanyCode, ExportCode, UserCode, MailUsage, MailResult) VALUES ("
            SQL = SQL & MailConfig.CompanyCode.VBtoSQL
            SQL = SQL & ", " & MailConfig.BatchCode.VBtoSQL
            SQL = SQL & ", " & MailConfig.UserCode.VBtoSQL
            ' The summary context is stored in MailUsage and the result context in MailResult, as
            ' integers of EMailAdvertType. InitWithResult casts them back, so the enum's numeric
            ' values must stay stable.
            SQL = SQL & ", " & CInt(MailConfig.SummaryFileAlertContext)
            SQL = SQL & "," & CInt(MailConfig.ResultFileAlertContext)
            SQL = SQL & ")"
            success = GGlobal.MDB.ExecuteQuery(SQL)
        End If
        If commit Then GGlobal.MDB.EndTransaction(success)

        Return success
    End Function

    ''' <summary>
    ''' Only the two alert columns change; the three key fields select the row. The SQL is built
    ''' before the transaction check but runs only if the transaction could be started.
    ''' </summary>
    Public Function Update(ByVal MailConfig As GMailConfig, ByVal commit As Boolean) As Boolean

        Dim success As Boolean = True
        If commit Then
            success = GGlobal.MDB.BeginTransaction
        End If

        Dim SQL As String = "UPDATE MailConfig SET MailUsage=" & CInt(MailConfig.SummaryFileAlertContext)
        SQL = SQL & ", MailResult=" & CInt(MailConfig.ResultFileAlertContext)
        SQL = SQL & " WHERE CompanyCode" & MailConfig.CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND ExportCode" & MailConfig.BatchCode.VBtoSQLEgal
        SQL = SQL & " AND UserCode" & MailConfig.UserCode.VBtoSQLEgal
        If success Then
            success = GGlobal.MDB.ExecuteQuery(SQL)
        End If


        If commit Then GGlobal.MDB.EndTransaction(success)

        Return success
    End Function

    ''' <summary>
    ''' Reads only the current row and does not advance the cursor; FindAll moves the cursor after
    ''' each call.
    ''' </summary>
    Private Sub InitWithResult(ByVal Result As GBasic.GMDBResultSet, ByVal item As GMailConfig)

        item.CompanyCode.SQLToVB(Result.rdoColumns("CompanyCode").Value)
        item.BatchCode.SQLToVB(Result.rdoColumns("ExportCode").Value)
        item.UserCode.SQLToVB(Result.rdoColumns("UserCode").Value)
        item.SummaryFileAlertContext = CType(Result.rdoColumns("MailUsage").Value, GData.GCashier.EMailAdvertType)
        item.ResultFileAlertContext = CType(Result.rdoColumns("MailResult").Value, GData.GCashier.EMailAdvertType)

    End Sub

    Public Function GetEMailParamForResultFile(ByVal Batch As GBatch, ByVal filePath As String) As GUI.MSMailParam
        Dim allConf = Me.FindAll(Batch)
        ' Only users whose result context is AllTime receive the result file; the summary contexts
        ' IfAllOK and IfHasWarning play no part here.
        Dim resultConfigs = allConf.Where(Function(conf) conf.ResultFileAlertContext = GData.GCashier.EMailAdvertType.AllTime).ToList
        Dim cashiers = UserCodeToCashiers(resultConfigs)

        Dim subject As String = GGlobal.MMessage.FindMessage(58, GMMailConfig.EGMMailConfig.ESubjectForResult) & " " & Now.ToShortDateString & " " & Now.ToShortTimeString
        Dim Body As String = subject & ControlChars.NewLine & "Export : " & Batch.Label.Value

        ' Returning Nothing when no cashier resolves makes SendEmail return silently without
        ' tracing anything.
        If cashiers Is Nothing OrElse cashiers.Count = 0 Then
            Return Nothing
        End If

        Return CreateEMailParam(subject, Body, filePath, cashiers)
    End Function

    ''' <summary>
    ''' Unlike the result-file version, this method always returns parameters, even with no
    ''' receivers. SendEmail then stops on the empty ToList and traces ERRNoReceiver.
    ''' </summary>
    Public Function GetEMailParamForSummaryFile(ByVal Batch As GBatch, ByVal AllIsOK As Boolean, ByVal Attachment As String) As GUI.MSMailParam

        Dim subject As String = GGlobal.MMessage.FindMessage(58, GMMailConfig.EGMMailConfig.ESubject) & " " & Now.ToShortDateString & " " & Now.ToShortTimeString
        Dim Body As String = subject & ControlChars.NewLine & "Export : " & Batch.Label.Value

        Dim receivers = Me.GetSummaryEMailReceivers(Batch, AllIsOK)
        Return CreateEMailParam(subject, Body, Attachment, receivers)
    End Function

    ''' <summary>
    ''' Checks the sender, then the server, then the receivers; the first missing one is traced on
    ''' the batch and nothing is sent.
    ''' </summary>
    Public Sub SendEmail(ByVal batch As GBatch, ByVal email As GUI.MSMailParam)

        If email Is Nothing Then
            Return
        End If

        If String.IsNullOrEmpty(email.MSMail_From) Then
            batch.Trace(GGlobal.MMessage.FindMessage(58, GMMailConfig.EGMMailConfig.ERRNoSender))
            Return
        End If

        If String.IsNullOrEmpty(email.MSMail_Server) Then
            batch.Trace(GGlobal.MMessage.FindMessage(58, GMMailConfig.EGMMailConfig.ERRNoServer))
            Return
        End If

        If String.IsNullOrEmpty(email.MSMail_ToList) Then
            batch.Trace(GGlobal.MMessage.FindMessage(58, GMMailConfig.EGMMailConfig.ERRNoReceiver))
            Return
        End If

        GUI.GGUI.SendToEMail(email)
    End Sub

    Private Function CreateEMailParam(ByVal Subject As String, ByVal Message As String, ByVal Attachment As String, ByVal Receivers As System.Collections.Generic.List(Of GData.GCashier)) As GUI.MSMailParam
        ' Sender, login, password, port, server and SSL all come from the company in GGEXPI, so
        ' every message goes out through the same account.
        Return New GUI.MSMailParam With {.MSMail_AttachmentName = Attachment _
                , .MSMail_DeliveryNotification = False _
                , .MSMail_From = GGlobal.GGEXPI.Company.Mail.Value _
                , .MSMail_Message = Message _
                , .MSMail_Password = GGlobal.GGEXPI.Company.MailServerPwd.Value _
                , .MSMail_Port = GGlobal.GGEXPI.Company.MailServerPort _
                , .MSMail_Server = GGlobal.GGEXPI.Company.MailServerName.Value _
                , .MSMail_SSL = GGlobal.GGEXPI.Company.MailSSL.Value _
                , .MSMail_Subject = Subject _
                , .MSMail_ToList = Me.ToReceiverString(Receivers) _
                , .MSMail_User = GGlobal.GGEXPI.Company.MailServerLogin.Value}
    End Function

    Private Function GetSummaryEMailReceivers(ByVal Batch As GBatch, ByVal AllIsOk As Boolean) As System.Collections.Generic.List(Of GData.GCashier)
        ' Example: with AllIsOk True, context is IfAllOK. A user configured AllTime or IfAllOK
        ' receives the summary, while one configured IfHasWarning does not.
        Dim context = If(AllIsOk, GData.GCashier.EMailAdvertType.IfAllOK, GData.GCashier.EMailAdvertType.IfHasWarning)
        Dim isReceiver = Function(conf As GMailConfig) conf.SummaryFileAlertContext = GData.GCashier.EMailAdvertType.AllTime OrElse conf.SummaryFileAlertContext = context

        Dim allConf = Me.FindAll(Batch)
        ' ToDictionary raises an exception if the batch has two rows with the same user code. The
        ' dictionary holds every user of the batch, not only receivers, for the check further
        ' down.
        Dim configByUser = allConf.ToDictionary(Function(conf) conf.UserCode.Value) 'include all users for this batch code
        Dim cashiers = UserCodeToCashiers(configByUser.Values.Where(isReceiver))

        Dim cashiersMail = GDataGDGlobal_definst.GD.GetCashiersWithExportMailAlert(GGlobal.GGEXPI.Company.Code, context) 'include all cashier having Export in Email Alert (even if not in MailConfig associated to current batch)

        If cashiersMail IsNot Nothing AndAlso cashiersMail.Count > 0 Then
            For Each cashier In cashiersMail
                ' Users with a MailConfig row for this batch are skipped even when their row
                ' excluded them. The batch-level setting therefore overrides the company-wide
                ' alert list, which only adds users the batch does not mention.
                If Not configByUser.ContainsKey(cashier.Code.Value) Then
                    cashiers.Add(cashier)
                End If
            Next
        End If

        Return cashiers
    End Function

    ''' <summary>
    ''' Joins the cashiers' mail values with semicolons, so three cashiers A, B and C give "A;B;C".
    ''' Nothing or an empty list gives an empty string.
    ''' </summary>
    Private Function ToReceiverString(ByVal cashiers As System.Collections.Generic.List(Of GData.GCashier)) As String
        If cashiers Is Nothing OrElse cashiers.Count = 0 Then
            Return String.Empty
        End If

        Dim receiversString = String.Empty
        Dim first = True
        For Each cashier In cashiers
            If Not first Then
                receiversString = receiversString & ";"
            End If
            receiversString = receiversString & cashier.Mail.Value
            first = False
        Next

        Return receiversString
    End Function

    ''' <summary>
    ''' Returns Nothing only for Nothing input. Configs whose cashier FindCashier cannot resolve are
    ''' dropped, so the list can be shorter than the input.
    ''' </summary>
    Private Function UserCodeToCashiers(ByVal Configs As IEnumerable(Of GMailConfig)) As System.Collections.Generic.List(Of GData.GCashier)

        If Configs Is Nothing Then
            Return Nothing
        End If

        Dim cashiers = New System.Collections.Generic.List(Of GData.GCashier)
        For Each conf In Configs
            Dim cashier As New GData.GCashier
            If GDataGDGlobal_definst.GD.FindCashier(conf.CompanyCode, conf.UserCode, cashier) Then
                cashiers.Add(cashier)
            End If
        Next
        Return cashiers

    End Function

    ''' <summary>
    ''' These values are message codes in domain 58. They are implicit and start at 1, so inserting
    ''' a member would shift every code after it.
    ''' </summary>
    Private Enum EGMMailConfig
        ERRNoSender = 1
        ESubject
        ERRNoServer
        ERRNoReceiver
        ESubjectForResult
    End Enum

End Class
