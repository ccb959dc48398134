' The export engine's part for 012_GGExport: sets up the company and the batch named on the command
' line, runs one job through the part's classes and prints the result.
'   GGExport.Example <company> <batch> sql <GData|GGExport> <script.sql>   runs a script of yours on a data base
'   ... mailconfig <user> <summary> <result>   contexts AllTime, IfAllOK, IfHasWarning
'   ... mail <allOK true|false> <attached file>  summary and result mails of the batch
'   ... counter <code> <label> <current> <end> <step> <steps> [interactive]
'   ... delcounter <code>                    ... criteria <code>                    ... msg <err|global> <code>
'   ... d3v <line> <export file>              ... view <file> [file type 1-3]
Module Program
    ''' <summary>
    ''' Returns 0 on success, 1 on failure, and 2 on too few arguments or an unknown job; Args(0) is
    ''' the company, Args(1) the batch code and label, Args(2) the job.
    ''' </summary>
    Function Main(ByVal Args() As String) As Integer
        If Args.Length < 3 Then
            Console.WriteLine("GGExport.Example <company> <batch> <job> [arguments]")
            Return 2
        End If
        ' Only the job name is lowercased, so "SQL" works; the later arguments are compared as
        ' given.
        Dim Job As String = Args(2).ToLower()
        Dim InitOK As Boolean = GGlobal.GGEXPI.Init(Args(0))
        ' A failed Init stops every job except sql, which still runs its script on the chosen data
        ' base.
        If Not InitOK AndAlso Job <> "sql" Then
            Console.WriteLine("Init failed: " & GGlobal.ErrMessage())
            Return 1
        End If
        ' Unattended by default; the counter job sets this again from its argument count.
        GGlobal.Automatic = True
        Dim Batch As New GBatch
        Batch.CompanyCode.Value = Args(0)
        Batch.Code.Value = Args(1)
        Batch.Label.Value = Args(1)
        Dim OK As Boolean = True
        Select Case Job
            Case "sql"
                Dim Db As GBasic.GMDB = GGlobal.MDB
                ' GData: the main data base that GD.Init opened (the file of the ODBC source of INI\GData.ini when it is registered).
                If Args(3) = "GData" Then Db = New GData.GDGlobal().GD.MDB
                ' The whole file is passed to ExecuteQuery as one text.
                OK = Db.ExecuteQuery(IO.File.ReadAllText(Args(4)))
            Case "mailconfig"
                Dim M As New GMMailConfig, Conf As New GMailConfig
                ' Found chooses between Update and Insert below; the key fields are set in both
                ' cases, so an existing row keeps its key.
                Dim Found As Boolean = M.Find(Batch.CompanyCode, Batch.Code, New GBasic.GBString(Args(3)), Conf)
                Conf.CompanyCode.Value = Args(0) : Conf.BatchCode.Value = Args(1) : Conf.UserCode.Value = Args(3)
                ' Enum.Parse takes a member name or number; any other text throws and ends the
                ' program with an exception rather than a return code.
                Conf.SummaryFileAlertContext = [Enum].Parse(GetType(GData.GCashier.EMailAdvertType), Args(4))
                Conf.ResultFileAlertContext = [Enum].Parse(GetType(GData.GCashier.EMailAdvertType), Args(5))
                OK = If(Found, M.Update(Conf, True), M.Insert(Conf, True))
                Console.WriteLine(If(Found, "updated ", "inserted ") & Conf.UserCode.Value & ": summary " & Conf.SummaryFileAlertContext.ToString() & ", result " & Conf.ResultFileAlertContext.ToString())
            Case "mail"
                Dim M As New GMMailConfig
                ' Both mails use the same attached file; a Nothing parameter means nobody is to be
                ' told, and that mail is skipped.
                For Each Mail As GUI.MSMailParam In {M.GetEMailParamForSummaryFile(Batch, CBool(Args(3)), Args(4)), M.GetEMailParamForResultFile(Batch, Args(4))}
                    If Mail Is Nothing Then
                        Console.WriteLine("no mail (nobody to tell)")
                        Continue For
                    End If
                    Console.WriteLine("mail '" & Mail.MSMail_Subject & "' to '" & Mail.MSMail_ToList & "' through " & Mail.MSMail_Server & ":" & Mail.MSMail_Port)
                    M.SendEmail(Batch, Mail)
                Next
            Case "counter"
                ' With exactly 9 arguments the run stays unattended; a tenth argument such as
                ' "interactive" makes it False.
                GGlobal.Automatic = Args.Length <= 9
                Dim M As New GMNumCounter, Counter As New GNumCounter
                ' Arguments 4 to 7 are used only when the counter doesn't exist yet; an existing
                ' counter keeps its stored values, though Args(8) must still be given.
                If Not M.Find(Batch.CompanyCode, New GBasic.GBString(Args(3)), Counter) Then
                    Counter.CompanyCode.Value = Args(0) : Counter.Code.Value = Args(3) : Counter.Label.Value = Args(4)
                    Counter.CurrentValue.Value = CDbl(Args(5)) : Counter.EndValue.Value = CDbl(Args(6)) : Counter.StepValue.Value = CDbl(Args(7))
                    OK = M.AddNew(Counter, True)
                End If
                ' Args(8) rounds of read, print, step and save; the first failure ends the loop,
                ' and OK carries it to the final message.
                For i As Integer = 1 To CInt(Args(8))
                    Dim Value As String = ""
                    OK = OK AndAlso M.GetCurrentValue(Counter, Value)
                    If Not OK Then Exit For
                    Console.WriteLine(Counter.Code.Value & " = " & Value)
                    OK = M.SetNextValue(Counter) AndAlso M.Update(Counter, True)
                Next
            Case "delcounter"
                Dim M As New GMNumCounter, Counter As New GNumCounter
                ' AndAlso stops at a counter that isn't found or may not be deleted, before Delete
                ' runs, and "kept" is printed.
                OK = M.Find(Batch.CompanyCode, New GBasic.GBString(Args(3)), Counter) AndAlso M.IsDeleteValid(Counter) AndAlso M.Delete(Counter, True)
                Console.WriteLine(If(OK, "deleted ", "kept ") & Args(3))
            Case "criteria"
                Dim M As New GMRefCriteria, Criteria As New GRefCriteria(-1, 0, 0, 0)
                ' The reference criteria are registered before Find looks one up; Criteria starts
                ' with code -1 until Find fills it.
                M.InitRefCriteria()
                OK = M.Find(CType(CInt(Args(3)), GDeclaration.ERefCriteria), Criteria)
                If OK Then Console.WriteLine("criteria " & Criteria.Code & ": data type " & Criteria.DataType & ", flag " & Criteria.Flag & ", comparison " & Criteria.ComparisonFlag)
            Case "msg"
                ' "err" selects a run error message, and any other text selects a global message;
                ' Args(4) is the enum's number.
                Console.WriteLine(If(Args(3) = "err", GGlobal.MMsg.GetGlobalErrMessage(CType(CInt(Args(4)), GDeclaration.ERunGlobalErrMsg)), GGlobal.MMsg.GetGlobalMessage(CType(CInt(Args(4)), GDeclaration.EGlobalMessage))))
            Case "d3v"
                ' The writer runs for the table with the batch's code and line Args(3); its output
                ' goes to Args(4), opened without Append, so the file is replaced and closed
                ' before being read back.
                Dim Writer As GWTInterface = New GWTD3VExcelSheet
                Dim Table As New GTableExp
                Table.CompanyCode.Value = Args(0) : Table.Code.Value = Args(1) : Table.Line_Code.Value = Args(3)
                Dim Caps As GExportCapabilities = Writer.GetCapabilities(GDeclaration.EExportType.EETSheet)
                Console.WriteLine("capabilities: sorting " & Caps.Sorting & ", filtering " & Caps.Filtering & ", line header " & Caps.LineHeaderWriting)
                OK = GGlobal.BatchFile.Open(Args(4), False)
                If OK Then
                    OK = Writer.Run(Table)
                    GGlobal.BatchFile.Close()
                    Console.Write(IO.File.ReadAllText(Args(4)))
                End If
            Case "view"
                Dim Form As New frmFileExp With {.FilePath = Args(3), .AdditionalTitle = Args(1)}
                ' Without a fifth argument the form shows an export file (type 1).
                If Args.Length > 4 Then Form.FileType = CType(CInt(Args(4)), GDeclaration.EFileType) Else Form.FileType = GDeclaration.EFileType.EFTExport
                Windows.Forms.Application.Run(Form)
            Case Else
                Console.WriteLine("unknown job " & Job)
                Return 2
        End Select
        If Not OK Then Console.WriteLine("failed: " & GGlobal.ErrMessage())
        Return If(OK, 0, 1)
    End Function
End Module
