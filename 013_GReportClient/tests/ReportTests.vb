Imports GBasic
Imports Mono.Data.Sqlite

''' <summary>One program set-up for all tests: a GPATH copy, main and work data bases, Init and InitCR.</summary>
Public Class ReportSetup
    ''' <summary>
    ''' A fresh folder under the temp path for each ReportSetup instance, so every fixture copies
    ''' the data tree into its own GPATH and does not touch earlier runs.
    ''' </summary>
    Public ReadOnly GPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "r13t" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Work As String
    ''' <summary>
    ''' The report client the constructor creates; it is usable by the tests only after Init has
    ''' returned True and InitCR has run.
    ''' </summary>
    Public ReadOnly GRC As GReportClient.GGReportClient

    ''' <summary>
    ''' Opens its own connection for one script and disposes it, so the calls below do not depend on
    ''' one another.
    ''' </summary>
    Public Shared Sub Run(ByVal Db As String, ByVal Sql As String)
        Using c As New SqliteConnection("Data Source=" & Db)
            c.Open()
            Using q As New SqliteCommand(Sql, c)
                q.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Sub New()
        ' The data folder five levels above the test binaries, so the relative path depends on the
        ' build output layout.
        Dim root As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../data"))
        For Each f As String In IO.Directory.GetFiles(root, "*", IO.SearchOption.AllDirectories)
            ' Keeps each file's path relative to root, so the tree under GPATH mirrors the data
            ' folder.
            Dim t As String = GPath & f.Substring(root.Length)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(t))
            IO.File.Copy(f, t)
        Next
        ' Set before the report client is made below, so anything that reads GPATH from then on
        ' gets this copy.
        Environment.SetEnvironmentVariable("GPATH", GPath)
        Work = IO.Path.Combine(GPath, "work.db")
        Dim main As String = IO.Path.Combine(GPath, "main.db")
        ' The work base comes from the script in the copied data; the main base comes from
        ' GData.sql beside the binaries, followed by the example's demo data.
        Run(Work, IO.File.ReadAllText(IO.Path.Combine(GPath, "Db/GReportClient.sql")))
        Run(main, IO.File.ReadAllText(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "GData.sql")) &
            IO.File.ReadAllText(IO.Path.Combine(root, "../013_GReportClient/example/demo.sql")))
        ' Both ODBC data sources are pointed at the SQLite files through the registry; writing
        ' under LocalMachine needs the rights to do so.
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\ODBC\ODBC.INI\GMain").SetValue("DBQ", main)
        Microsoft.Win32.Registry.LocalMachine.CreateSubKey("Software\ODBC\ODBC.INI\GReportClient").SetValue("DBQ", Work)
        ' Init must succeed before InitCR runs; if it fails, the assertion fails the whole
        ' fixture.
        GRC = (New GReportClient.GRCGlobal).GRC
        Assert.True(GRC.Init())
        GRC.InitCR()
    End Sub

    ''' <summary>
    ''' Reads the text a report wrote under GPATH\PRINT for the given layout name.
    ''' </summary>
    Public Function Output(ByVal Layout As String) As String
        Return IO.File.ReadAllText(IO.Path.Combine(GPath, "PRINT", Layout & ".txt"))
    End Function
End Class

Partial Public Class ReportTests
    Implements IClassFixture(Of ReportSetup)

    ''' <summary>
    ''' The shared set-up, which xUnit creates once for all tests of this class through
    ''' IClassFixture.
    ''' </summary>
    Private ReadOnly S As ReportSetup

    Public Sub New(ByVal s As ReportSetup)
        Me.S = s
    End Sub

    <Fact>
    Public Sub ClientFollowupMakesBalancesAndDetailSubreport()
        Dim r As New GReportClient.GReportClientFollowup
        ' Make fills the report's data for client K1; Edit then renders it to a file, which Output
        ' reads back.
        Assert.True(r.Make(New GBString("K1")))
        r.Edit(New GBString("K1"), GUI.GReportViewer.DestinationEnum.crptToFile)
        Dim o As String = S.Output("ClientFollowup")
        Assert.Contains("formula FSolde = '-70.00 EUR'", o)
        Assert.Contains("[subreport DetailClient]", o)
        Assert.Contains("C1 | P1 | K1 | Doe Ann", o)
    End Sub

    <Fact>
    Public Sub ClientsAreCopiedToWorkBase()
        ' Make runs the query. The test then reads the work base directly to check that the row
        ' was copied there.
        Assert.True((New GReportClient.GReport_Client).Make("SELECT * FROM Client"))
        Using c As New SqliteConnection("Data Source=" & S.Work)
            c.Open()
            Using q As New SqliteCommand("SELECT Name FROM Client WHERE Code='K1'", c)
                Assert.Equal("Doe", CStr(q.ExecuteScalar()))
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub DuplicateBadgesRunOnMainSource()
        Dim r As New GReportClient.GReportDupBadge
        Dim company As New GData.GCompany
        ' The company must be found in the main base before Header can put its name into the
        ' report.
        Assert.True((New GData.GDGlobal).GD.FindCompany(New GBString("C1"), company))
        r.Header(company, New GBDate(#1/1/2024#), New GBDate(#1/31/2024#))
        r.Edit(GUI.GReportViewer.DestinationEnum.crptToFile, New GBDate(#1/1/2024#), New GBDate(#1/31/2024#))
        Dim o As String = S.Output("DupBadge")
        Assert.Contains("formula FRHCompany = 'Snow Co (C1)'", o)
        ' The output must name main.db, which shows the report ran on the main base and not on the
        ' work one.
        Assert.Contains("main.db", o)
    End Sub
End Class
