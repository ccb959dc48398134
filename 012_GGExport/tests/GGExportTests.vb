''' <summary>
''' Checks the export engine's mail settings and sending, numbering counters, reference criteria,
''' message texts, sheet writer and file viewer as xUnit facts against one demo data base and engine
''' shared by all of them. Each fact drives a manager or form through its public calls and judges it
''' by what it reads back, the file or mail it produces, the traces or error message it leaves, or a
''' form's text. Some facts leave rows or settings in the shared data base after they finish.
''' </summary>
Public Class GGExportTests
    Public Sub New()
        ' xUnit builds a new instance for each fact, and Init returns at once after its first run,
        ' so the engine is set up a single time.
        Setup.Init()
    End Sub

    <Fact>
    Public Sub MailConfigIsStoredAndTheSummaryMailIsSent()
        Dim M As New GMMailConfig, Conf As New GMailConfig, Found As New GMailConfig
        Conf.CompanyCode.Value = "D3V" : Conf.BatchCode.Value = "T1" : Conf.UserCode.Value = "ANNE"
        Conf.SummaryFileAlertContext = EMailAdvertType.IfHasWarning : Conf.ResultFileAlertContext = EMailAdvertType.AllTime
        Assert.True(M.Insert(Conf, True))
        ' Only the summary alert type changes between Insert and Update, so reading it back into a
        ' separate object shows that Update wrote the row.
        Conf.SummaryFileAlertContext = EMailAdvertType.IfAllOK
        Assert.True(M.Update(Conf, True))
        Assert.True(M.Find(Conf.CompanyCode, Conf.BatchCode, Conf.UserCode, Found))
        Assert.Equal(EMailAdvertType.IfAllOK, Found.SummaryFileAlertContext)

        Dim Folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
        ' The receiver's port goes into the company settings before the mail is built, so the
        ' engine's mail reaches this receiver.
        Using Receiver As New SmtpReceiver.SmtpReceiver(0, Folder)
            GGlobal.GGEXPI.Company.MailServerPort = Receiver.Port
            Dim Mail As GUI.MSMailParam = M.GetEMailParamForSummaryFile(Setup.Batch("T1"), True, "")
            M.SendEmail(Setup.Batch("T1"), Mail)
            ' Files(0) is read only once WaitFor has reported one received message within its
            ' limit.
            Assert.True(Receiver.WaitFor(1, 10000))
            Dim Text As String = File.ReadAllText(Receiver.Files(0))
            Assert.StartsWith("X-Envelope-To: anne@d3v.test" & vbCrLf, Text)
            Assert.Contains("From: export@d3v.test", Text)
            Assert.Contains("Subject: Export summary", Text)
        End Using
    End Sub

    <Fact>
    Public Sub RecipientsFollowTheAlertType()
        ' Batch B1 has CLARA always; company-level alerts: ANNE always, BOB on warnings.
        Dim M As New GMMailConfig
        ' Here the second argument decides whether the warnings-only recipient is listed: False
        ' gives all three addresses, True drops the last; batch-level recipients come before
        ' company-level ones.
        Assert.Equal("clara@d3v.test;anne@d3v.test;bob@d3v.test", M.GetEMailParamForSummaryFile(Setup.Batch("B1"), False, "").MSMail_ToList)
        Assert.Equal("clara@d3v.test;anne@d3v.test", M.GetEMailParamForSummaryFile(Setup.Batch("B1"), True, "").MSMail_ToList)
        Assert.Equal("clara@d3v.test", M.GetEMailParamForResultFile(Setup.Batch("B1"), "").MSMail_ToList)
        ' A batch with no recipients gives Nothing, not a parameter with an empty list.
        Assert.Null(M.GetEMailParamForResultFile(Setup.Batch("NOBODY"), ""))
    End Sub

    <Fact>
    Public Sub CounterStepsAndIsSaved()
        Dim M As New GMNumCounter, C As New GNumCounter, Read As New GNumCounter, Value As String = ""
        C.CompanyCode.Value = "D3V" : C.Code.Value = "T2" : C.Label.Value = "Test"
        ' Worked numbers: current 5 with step 5 becomes 10 after SetNextValue, still below the end
        ' value 20, and GetCurrentValue returns it as the text 10.
        C.CurrentValue.Value = 5 : C.EndValue.Value = 20 : C.StepValue.Value = 5
        Assert.True(M.AddNew(C, True))
        Assert.True(M.SetNextValue(C) AndAlso M.Update(C, True))
        Assert.True(M.Find(C.CompanyCode, C.Code, Read))
        Assert.True(M.GetCurrentValue(Read, Value))
        Assert.Equal("10", Value)
        Assert.True(M.Delete(Read, True))
        Assert.False(M.Find(C.CompanyCode, C.Code, Read))
    End Sub

    <Fact>
    Public Sub CounterPastItsEndIsRefused()
        Dim M As New GMNumCounter, C As New GNumCounter, Value As String = "kept"
        C.Code.Value = "T3" : C.CurrentValue.Value = 25 : C.EndValue.Value = 20 : C.StepValue.Value = 5
        Assert.False(M.GetCurrentValue(C, Value))
        Assert.Equal("kept", Value)
        Assert.Equal("Numbering counter past its end value (T3=25)", GGlobal.ErrMessage())
        ' With -1 as the third argument, 4 against 5 counts as exceeded while equal values do not.
        Assert.True(M.IsCurrentValueExceeded(4, 5, -1))
        Assert.False(M.IsCurrentValueExceeded(5, 5, -1))
    End Sub

    <Fact>
    Public Sub CounterInUseIsRefusedForDeleteThenUnlinked()
        Dim M As New GMNumCounter, C As New GNumCounter
        C.CompanyCode.Value = "D3V" : C.Code.Value = "N9" : C.Label.Value = "In use"
        C.CurrentValue.Value = 1 : C.EndValue.Value = 9 : C.StepValue.Value = 1
        Assert.True(M.AddNew(C, True))
        ' Pointing column 3 of line D3VL at N9 puts the counter in use, so IsDeleteValid must
        ' refuse it.
        Assert.True(GGlobal.MDB.ExecuteQuery("UPDATE ColExp SET NumCounter_Code='N9' WHERE Line_Code='D3VL' AND NumOrder=3"))
        Dim Shown As String = Nothing
        ' IsDeleteValid shows a GDeleteList form; this timer checks the open forms every 300 ms,
        ' records the list's title and closes it, so the fact runs without anyone at the screen.
        Dim Closer As New Windows.Forms.Timer With {.Interval = 300}
        AddHandler Closer.Tick, Sub()
                                    For Each F As Windows.Forms.Form In Windows.Forms.Application.OpenForms
                                        If TypeOf F Is GUI.GDeleteList Then Shown = F.Text : F.Close() : Closer.Stop() : Exit For
                                    Next
                                End Sub
        Closer.Start()
        Assert.False(M.IsDeleteValid(C))
        Assert.Equal("N9", Shown)
        ' Delete still succeeds on a counter in use, and afterwards no column refers to it.
        Assert.True(M.Delete(C, True))
        Assert.False(GGlobal.MColExp.FindFirstColExpUsingNumCounter(C, New GColExp))
    End Sub

    <Fact>
    Public Sub ReferenceCriteriaAreFound()
        Dim M As New GMRefCriteria, R As New GRefCriteria(-1, 0, 0, 0)
        M.InitRefCriteria()
        Assert.True(M.Find(CType(16, GDeclaration.ERefCriteria), R))
        Assert.Equal({16S, 4S, 8257S, 127S}, {R.Code, CShort(R.DataType), R.Flag, R.ComparisonFlag})
        ' A code that is not found returns False and leaves R as the previous Find left it.
        Assert.False(M.Find(CType(33, GDeclaration.ERefCriteria), R))
        Assert.Equal(16S, R.Code)
    End Sub

    <Fact>
    Public Sub MessagesComeFromTheMessageDataBase()
        Assert.Equal("Field not valid", GGlobal.MMsg.GetGlobalErrMessage(GDeclaration.ERunGlobalErrMsg.ERGEMFieldNotValid))
        Assert.Equal("&Field not valid", GGlobal.MMsg.GetGlobalErrMessage(GDeclaration.ERunGlobalErrMsg.ERGEMFieldNotValid, False))
        Assert.Equal("Export done", GGlobal.MMsg.GetGlobalMessage(GDeclaration.EGlobalMessage.EGMExportDone))
    End Sub

    <Fact>
    Public Sub D3VSheetWritesOneLinePerPeriodAndSkipsCustomersWithoutSheet()
        Dim Out As String = Path.GetTempFileName()
        Dim Table As New GTableExp
        Table.CompanyCode.Value = "D3V" : Table.Code.Value = "T4" : Table.Line_Code.Value = "D3VL"
        Assert.True(GGlobal.BatchFile.Open(Out, False))
        ' Traces are cleared so the Contains check below sees only this run's messages.
        GGlobal.Traces.Clear()
        Assert.True(New GWTD3VExcelSheet().Run(Table))
        GGlobal.BatchFile.Close()
        ' One line per period for the customer with a sheet: the code is padded to six characters
        ' and the amounts to eight digits.
        Assert.Equal({"C001  ;DEC;00000200;00000400", "C001  ;JANVIER;00000400;00000800"}, File.ReadAllLines(Out))
        ' The file starts with its first field (no byte order mark).
        Assert.Equal(CByte(AscW("C"c)), File.ReadAllBytes(Out)(0))
        ' A customer without a follow-up sheet writes no line and leaves a trace instead.
        Assert.Contains("D3VL: Suivi Excel non trouvé (Valley Bank) (C002)", GGlobal.Traces)

        ' A fixed column keeps its configured value on every line, also when it is translated.
        Assert.True(GGlobal.MDB.ExecuteQuery("INSERT INTO Line (CompanyCode, Code, Label) VALUES ('D3V', 'T5L', 'Fixed');" &
            "INSERT INTO ColExp (CompanyCode, Line_Code, NumOrder, Visible, Val, RefInfo_Code, Length) VALUES ('D3V', 'T5L', 1, 1, NULL, 100, 0), ('D3V', 'T5L', 2, 1, 'E', 1, 1);" &
            "INSERT INTO ColExpTranslation (CompanyCode, Line_Code, NumOrder, Source, Target) VALUES ('D3V', 'T5L', 2, 'E', 'EUR')"))
        Table.Line_Code.Value = "T5L"
        ' Opening the same file again with False starts it anew: only the two lines of this run
        ' are read back.
        Assert.True(GGlobal.BatchFile.Open(Out, False))
        Assert.True(New GWTD3VExcelSheet().Run(Table))
        GGlobal.BatchFile.Close()
        Assert.Equal({"C001EUR", "C001EUR"}, File.ReadAllLines(Out))
    End Sub

    Private Function Shown(ByVal Bytes() As Byte) As String
        Dim F As String = Path.GetTempFileName()
        File.WriteAllBytes(F, Bytes)
        Using Form As New frmFileExp With {.FilePath = F, .FileType = GDeclaration.EFileType.EFTExport}
            Form.Show()
            Return Form.txtFileExp.Text
        End Using
    End Function

    <Fact>
    Public Sub ViewerShowsTheFileOrHandsLongOnesOn()
        Assert.Equal("Zürich;1", Shown(Text.Encoding.UTF8.GetPreamble().Concat(Text.Encoding.UTF8.GetBytes("Zürich;1")).ToArray()))
        ' 32000 single-byte characters are too long for the viewer, so it shows a notice instead
        ' of the text.
        Assert.Equal("The file is too long to be shown here: it is opened in the editor.", Shown(Text.Encoding.ASCII.GetBytes(New String("x"c, 32000))))
    End Sub

    <Fact>
    Public Sub ViewerEncodingFollowsTheBOM()
        ' UTF-16 little-endian, UTF-32 and UTF-16 big-endian, each with its own preamble, must all
        ' decode to the same text.
        For Each Enc As Text.Encoding In {Text.Encoding.Unicode, Text.Encoding.UTF32, Text.Encoding.BigEndianUnicode}
            Assert.Equal("Zürich", Shown(Enc.GetPreamble().Concat(Enc.GetBytes("Zürich")).ToArray()))
        Next
    End Sub
End Class
