''' <summary>
''' One export engine for all tests: GPATH is a temp copy of the repository's data/ folder, filled
''' with the example's demo scripts, and the engine is set up for company D3V, unattended.
''' </summary>
Module Setup
    Friend ReadOnly Root As String = FindRoot()
    Private Ready As Boolean

    Private Function FindRoot() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not File.Exists(Path.Combine(d.FullName, "BackEnd.sln"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    Friend Sub Init()
        If Ready Then Return
        Dim Data As String = Path.Combine(Path.GetTempPath(), "ggexport-" & Guid.NewGuid().ToString("N"))
        For Each F As String In {"Message/GMGGExport.sql", "INI/GICSector.ini", "FollowUp/C001.xlsx"}
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(Data, F)))
            File.Copy(Path.Combine(Root, "data", F), Path.Combine(Data, F))
        Next
        Environment.SetEnvironmentVariable("GPATH", Data)
        GGlobal.GGEXPI.Init("D3V")
        Dim GData As New GBasic.GMDB
        GData.Init(Path.Combine(Data, "DB", "GData.mdb"))
        Assert.True(GData.ExecuteQuery(File.ReadAllText(Path.Combine(Root, "012_GGExport/example/demo-data.sql"))))
        Assert.True(GGlobal.MDB.ExecuteQuery(File.ReadAllText(Path.Combine(Root, "012_GGExport/example/demo-export.sql"))))
        Assert.True(GGlobal.GGEXPI.Init("D3V"), GGlobal.ErrMessage())
        GGlobal.Automatic = True
        Ready = True
    End Sub

    Friend Function Batch(ByVal Code As String) As GBatch
        Dim B As New GBatch
        B.CompanyCode.Value = "D3V" : B.Code.Value = Code : B.Label.Value = Code
        Return B
    End Function
End Module
