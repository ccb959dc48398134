' Example host of the report client: the report UI's part. It points the ODBC sources GMain and
' GReportClient at the SQLite files given (making the work data base from data/Db/GReportClient.sql
' when it is missing), runs Init and InitCR, makes the report named on the command line and prints
' where the report engine wrote it. The history reports take the period and then Name=Value pairs
' naming their Make/Header/Edit parameters: a criteria list (Codes=K1,K2; a leading ! for "not";
' Nothing when not named), calendarcode, grp1..grp3 (enum member names), NbGrp, Detail, DetailGroup.
'   GReportClient.Example <main.db> <work.db> clients|families|followup <client>|dupbadge <from> <to>
'     |salehisto|orderhisto|paymenthisto|paymentorderhisto|milehisto <from> <to> [Name=Value...]
'     |orderlist|paymentorderlist <select> <code>|mailing
Imports GBasic
Imports System.Reflection

''' <summary>
''' Main points the ODBC sources at the given files and initialises the report engine, then drives a
''' history report through Run or calls a fixed report directly; exit code 0 is success, 1 failure,
''' 2 too few arguments.
''' </summary>
Module Program
    ''' <summary>Makes the SQLite file Db from the script Sql when it is missing.</summary>
    Sub Make(ByVal Db As String, ByVal Sql As String)
        ' An existing file is left untouched, so the script runs only for a new data base.
        If IO.File.Exists(Db) Then Return
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Db)
            c.Open()
            Using q As New Mono.Data.Sqlite.SqliteCommand(IO.File.ReadAllText(Sql), c)
                q.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Calls Obj's method Name, each parameter from Args by its name, else a default of its type.</summary>
    Function Run(ByVal Obj As Object, ByVal Name As String, ByVal Args As Dictionary(Of String, String), ByVal d1 As GBDate, ByVal d2 As GBDate) As Object
        ' GetMethod by name alone needs exactly one public method called Name; its parameters are
        ' then filled in declaration order.
        Dim m As MethodInfo = Obj.GetType().GetMethod(Name)
        Dim vals As New List(Of Object)
        For Each p As ParameterInfo In m.GetParameters()
            ' A ByRef parameter reports a by-reference type, so its element type is what the
            ' branches below match.
            Dim t As Type = If(p.ParameterType.IsByRef, p.ParameterType.GetElementType(), p.ParameterType)
            Dim v As String = Nothing
            ' Keys in Args are lowercase, so the parameter name is lowered too; an unnamed
            ' parameter leaves v Nothing.
            Args.TryGetValue(p.Name.ToLower(), v)
            If t Is GetType(GCollectionGCriteria) Then
                Dim c As GCollectionGCriteria = Nothing
                ' Example: Codes=K1,!K2 gives two criteria, K1 with Egality True and K2 with
                ' Egality False; an unnamed list stays Nothing.
                If v IsNot Nothing Then
                    c = New GCollectionGCriteria
                    For Each x As String In v.Split(","c)
                        Dim cr As New GCriteria
                        cr.Egality.Value = Not x.StartsWith("!")
                        cr.Value.Value = x.TrimStart("!"c)
                        c.Add(cr)
                    Next
                End If
                vals.Add(c)
            ElseIf t Is GetType(GBDate) Then
                ' Dates are not read from Args: a parameter whose name contains deb gets the from
                ' date, any other the to date.
                vals.Add(If(p.Name.ToLower().Contains("deb"), d1, d2))
            ElseIf t Is GetType(GBString) Then
                If v Is Nothing AndAlso p.Name.ToLower() = "company" Then v = GGC.CompanyCode.Value
                ' A parameter named exactly calendarcode stays Nothing when not given; any other
                ' string parameter gets an empty GBString.
                vals.Add(If(v Is Nothing And p.Name = "calendarcode", Nothing, New GBString(If(v, ""))))
            ElseIf t Is GetType(GData.GCompany) Then
                Dim company As New GData.GCompany
                GD.FindCompany(GGC.CompanyCode, company)
                vals.Add(company)
            ElseIf t Is GetType(GUI.GStatusBar) Then
                vals.Add(New GUI.GStatusBar)
            ElseIf t.IsEnum Then
                ' An unnamed enum takes the member with value 0; a named one is parsed from a
                ' member name, or from a number as given for destination.
                vals.Add(If(v Is Nothing, [Enum].ToObject(t, 0), [Enum].Parse(t, v)))
            ElseIf t Is GetType(String) Then
                vals.Add(If(v, ""))
            Else
                ' Remaining types default to 1, or False for Booleans, so an unnamed Integer
                ' parameter becomes 1.
                vals.Add(Convert.ChangeType(If(v, If(t Is GetType(Boolean), "False", "1")), t))
            End If
        Next
        Return m.Invoke(Obj, vals.ToArray())
    End Function

    Function GD() As GData.GGData
        Return (New GData.GDGlobal).GD
    End Function

    Function GGC() As GGCLient.GGCClient
        Return (New GGCLient.GGCGlobal).GGC
    End Function

    Function Main(ByVal args() As String) As Integer
        If args.Length < 3 Then
            Console.WriteLine("usage: GReportClient.Example <main.db> <work.db> clients|families|followup <client>|dupbadge <from> <to>")
            Return 2
        End If
        Dim GPath As String = If(Environment.GetEnvironmentVariable("GPATH"), "data")
        Dim work As String = IO.Path.GetFullPath(args(1))
        Make(work, IO.Path.Combine(GPath, "Db", "GReportClient.sql"))
        ' Both DSNs get their DBQ path in the local machine's registry before Init, which needs
        ' write access to that key.
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\ODBC\ODBC.INI\GMain").SetValue("DBQ", IO.Path.GetFullPath(args(0)))
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\ODBC\ODBC.INI\GReportClient").SetValue("DBQ", work)

        Dim GRC As GReportClient.GGReportClient = (New GReportClient.GRCGlobal).GRC
        ' A failed Init ends the run with exit code 1 before any report is made.
        If Not GRC.Init() Then
            Console.WriteLine("Init failed: " & GRC.Error.message.Message)
            Return 1
        End If
        GRC.InitCR()
        Dim dest As GUI.GReportViewer.DestinationEnum = GUI.GReportViewer.DestinationEnum.crptToFile
        Dim ok As Boolean = True
        Dim kind As Type = Nothing
        Select Case args(2)
            Case "salehisto" : kind = GetType(GReportClient.GReportSaleHisto)
            Case "orderhisto" : kind = GetType(GReportClient.GReportOrderHisto)
            Case "paymenthisto" : kind = GetType(GReportClient.GReportPaymentHisto)
            Case "paymentorderhisto" : kind = GetType(GReportClient.GReportPaymentOrderHisto)
            Case "milehisto" : kind = GetType(GReportClient.GReportMileHisto)
        End Select
        If kind IsNot Nothing Then
            Dim named As New Dictionary(Of String, String)
            ' Named pairs follow the five fixed arguments: main, work, kind, from date and to
            ' date.
            For Each a As String In args.Skip(5)
                ' The key is the text before the first =, lowered; the value is everything after
                ' it, so A=b=c gives a the value b=c, and a later pair with the same key wins.
                named(a.Split("="c)(0).ToLower()) = a.Substring(a.IndexOf("="c) + 1)
            Next
            ' Without an explicit destination the report goes to a file, passed as the enum's
            ' number.
            If Not named.ContainsKey("destination") Then named("destination") = CInt(dest).ToString()
            Dim r As Object = Activator.CreateInstance(kind)
            Dim d1 As New GBDate(CDate(args(3))), d2 As New GBDate(CDate(args(4)))
            ok = CBool(Run(r, "Make", named, d1, d2))
            Console.WriteLine("Make: " & ok)
            If Not ok Then Console.WriteLine(GRC.Error.message.Message & " " & GRC.Error.Info)
            ' Header and Edit run even when Make failed, and their results are ignored.
            Run(r, "Header", named, d1, d2)
            Run(r, "Edit", named, d1, d2)
        End If
        ' Kinds matching no case here, history ones included, go on to the final report line with
        ' ok as set so far.
        Select Case args(2)
            Case "mailing"
                ok = GRC.CreateMailingClientTable(True)
                For Each code As String In args.Skip(3)
                    Dim c As New GGCLient.GClient, m As New GReportClient.GMailingClient
                    ' AndAlso stops at the first failure, so once ok is False the remaining codes
                    ' are not looked up or added.
                    ok = ok AndAlso GGC.FindClient(GGC.CompanyCode, New GBString(code), c) AndAlso GRC.CopyClientToMailingClient(c, m) AndAlso m.AddNew(True)
                Next
                ' The mailing case returns here, without looking for a printed report.
                Console.WriteLine("mailing list made: " & ok & ", written to " & IO.Path.Combine(GPath, "workdb", "MailingClient.csv"))
                Return If(ok, 0, 1)
            Case "orderlist"
                Dim r As New GReportClient.GReportOrderList
                ' The list is edited with "0", its file named through Latest, then MakeDetail
                ' fills the detail for args(4), edited with "1".
                ok = r.Make(args(3), False)
                Console.WriteLine("Make: " & ok)
                r.Edit("0", "", "Order", Nothing, dest)
                Console.WriteLine("list written to " & Latest(GPath).FullName)
                ok = r.MakeDetail("CurrentOrder", New GBString(args(4)))
                Console.WriteLine("MakeDetail: " & ok)
                r.Edit("1", "", "Order", New GBString(args(4)), dest)
            Case "paymentorderlist"
                Dim r As New GReportClient.GReportPaymentOrderList
                ok = r.Make(args(3))
                Console.WriteLine("Make: " & ok)
                r.Edit("0", "", "Payment", Nothing, dest)
                Console.WriteLine("list written to " & Latest(GPath).FullName)
                ok = r.MakeDetail("CurrentPaymentOrder", New GBString(args(4)))
                Console.WriteLine("MakeDetail: " & ok)
                r.Edit("1", "", "Payment", New GBString(args(4)), dest)
            Case "clients"
                ok = (New GReportClient.GReport_Client).Make("SELECT * FROM Client")
                Console.WriteLine("work table Client made: " & ok)
                Return If(ok, 0, 1)
            Case "families"
                ok = (New GReportClient.GReportFamily).Make("SELECT * FROM Family")
                Console.WriteLine("work table Family made: " & ok)
                Return If(ok, 0, 1)
            Case "followup"
                Dim r As New GReportClient.GReportClientFollowup
                ok = r.Make(New GBString(args(3)))
                r.Edit(New GBString(args(3)), dest)
            Case "dupbadge"
                Dim r As New GReportClient.GReportDupBadge
                Dim company As New GData.GCompany
                Dim d1 As New GBDate(CDate(args(3))), d2 As New GBDate(CDate(args(4)))
                ' ok comes only from finding the company; the report is built and edited either
                ' way.
                ok = (New GData.GDGlobal).GD.FindCompany((New GGCLient.GGCGlobal).GGC.CompanyCode, company)
                r.Header(company, d1, d2)
                r.Edit(dest, d1, d2)
        End Select
        Console.WriteLine("report written to " & Latest(GPath).FullName)
        Return If(ok, 0, 1)
    End Function

    Function Latest(ByVal GPath As String) As IO.FileInfo
        ' Precondition: GPath\PRINT exists and holds at least one .txt file, or outs(0) fails.
        Dim outs() As IO.FileInfo = New IO.DirectoryInfo(IO.Path.Combine(GPath, "PRINT")).GetFiles("*.txt")
        ' Comparing b to a sorts newest first, so outs(0) is the last written file.
        Array.Sort(outs, Function(a, b) b.LastWriteTimeUtc.CompareTo(a.LastWriteTimeUtc))
        Return outs(0)
    End Function
End Module
