' Example host of the report client: the report UI's part. It points the ODBC sources GMain and
' GReportClient at the SQLite files given (making the work data base from data/Db/GReportClient.sql
' when it is missing), runs Init and InitCR, makes the report named on the command line and prints
' where the report engine wrote it.
'   GReportClient.Example <main.db> <work.db> clients|families|followup <client>|dupbadge <from> <to>
Imports GBasic

Module Program
    ''' <summary>Makes the SQLite file Db from the script Sql when it is missing.</summary>
    Sub Make(ByVal Db As String, ByVal Sql As String)
        If IO.File.Exists(Db) Then Return
        Using c As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Db)
            c.Open()
            Using q As New Mono.Data.Sqlite.SqliteCommand(IO.File.ReadAllText(Sql), c)
                q.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Function Main(ByVal args() As String) As Integer
        If args.Length < 3 Then
            Console.WriteLine("usage: GReportClient.Example <main.db> <work.db> clients|families|followup <client>|dupbadge <from> <to>")
            Return 2
        End If
        Dim GPath As String = If(Environment.GetEnvironmentVariable("GPATH"), "data")
        Dim work As String = IO.Path.GetFullPath(args(1))
        Make(work, IO.Path.Combine(GPath, "Db", "GReportClient.sql"))
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\ODBC\ODBC.INI\GMain").SetValue("DBQ", IO.Path.GetFullPath(args(0)))
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\ODBC\ODBC.INI\GReportClient").SetValue("DBQ", work)

        Dim GRC As GReportClient.GGReportClient = (New GReportClient.GRCGlobal).GRC
        If Not GRC.Init() Then
            Console.WriteLine("Init failed: " & GRC.Error.message.Message)
            Return 1
        End If
        GRC.InitCR()
        Dim dest As GUI.GReportViewer.DestinationEnum = GUI.GReportViewer.DestinationEnum.crptToFile
        Dim ok As Boolean = True
        Select Case args(2)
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
                ok = (New GData.GDGlobal).GD.FindCompany((New GGCLient.GGCGlobal).GGC.CompanyCode, company)
                r.Header(company, d1, d2)
                r.Edit(dest, d1, d2)
        End Select
        Dim outs() As IO.FileInfo = New IO.DirectoryInfo(IO.Path.Combine(GPath, "PRINT")).GetFiles("*.txt")
        Array.Sort(outs, Function(a, b) b.LastWriteTimeUtc.CompareTo(a.LastWriteTimeUtc))
        Console.WriteLine("report written to " & outs(0).FullName)
        Return If(ok, 0, 1)
    End Function
End Module
