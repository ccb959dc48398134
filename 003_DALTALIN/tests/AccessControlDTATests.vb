''' <summary>
''' The DTA provider as the host joins it: Init on a temporary copy of data/, then the jobs
''' against the stand-in services.
''' </summary>
Public Class AccessControlDTATests
    Private Shared Function StartProvider(ByVal url As String) As DALTALIN.GAccessControlDTA
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "daltalin-" & Guid.NewGuid().ToString("N"))
        Dim src As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "..", "data"))
        For Each f As String In IO.Directory.GetFiles(src, "*", IO.SearchOption.AllDirectories)
            Dim target As String = IO.Path.Combine(dir, f.Substring(src.Length + 1))
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(target))
            IO.File.Copy(f, target)
        Next
        Environment.SetEnvironmentVariable("GPATH", dir)
        Dim dta As New DALTALIN.GAccessControlDTA()
        Assert.True(dta.Init())
        Dim config As DALTALIN.GCConfig = DALTALIN.GDataProxy.GetConfig()
        config.BaseServiceURL = url
        Assert.True(config.Update())
        Return dta
    End Function

    <Fact>
    Public Sub CheckOnlineServer_AsksTheInventoryServiceForItsVersion()
        Using server As SoapHost.SoapServer = SoapHost.SoapServer.Start(0, IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DtaServices.dll"))
            Dim dta As DALTALIN.GAccessControlDTA = StartProvider("http://127.0.0.1:" & server.Port)
            Try
                Assert.True(dta.CheckOnlineServer("C1").Value)
                Assert.Equal("http://127.0.0.1:" & server.Port & "/webservice/sc/v16/services/DTASalesServiceInterfacePort", DALTALIN.GAccessControlDTA.GetSalesService().Url)
                ' The same services when nothing answers: the check fails with the error's text.
                server.Stop()
                Dim down As GSDControl.ValidationView = dta.CheckOnlineServer("C1")
                Assert.False(down.Value)
                Assert.NotEqual("", down.Message)
            Finally
                dta.DisconnectDB()
            End Try
        End Using
    End Sub
End Class
