Imports System.IO
Imports System.Diagnostics

''' <summary>
''' The display driver's jobs: through the example (the host's part) on one end of a socat pty
''' pair whose other end the stand-in display reads, and the error path in process.
''' </summary>
Public Class DisplayTests
    ''' <summary>
    ''' Climbs parent directories from the test's base directory until one contains a stubs folder,
    ''' and returns that directory, so the serial-line script is found wherever the build output
    ''' sits.
    ''' </summary>
    Private Shared Function Root() As String
        Dim d As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not Directory.Exists(Path.Combine(d.FullName, "stubs"))
            d = d.Parent
        End While
        Return d.FullName
    End Function

    <Fact>
    Public Sub InitDisplayDispose_ShowsTwoAlignedLinesThroughTheCharacterMap()
        ' A random eight-character hex name under the temp directory gives each run its own pty
        ' paths; the script gets this base, and the test waits for base & "-display" to appear.
        Dim host As String = Path.Combine(Path.GetTempPath(), "cit" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Dim line As New ProcessStartInfo("bash", """" & Path.Combine(Root(), "stubs/CitizenDisplay/serial-line.sh") & """ " & host) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Dim display As Process = Process.Start(line)
        Try
            ' Polls up to 50 times at 100 ms (about 5 seconds) for the display end of the pair,
            ' then waits another 500 ms before starting the example.
            For i As Integer = 1 To 50
                If File.Exists(host & "-display") Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Threading.Thread.Sleep(500)
            ' The example runs under mono with the host end as its port; the two lines carry
            ' accented letters and a euro sign.
            Dim ex As New ProcessStartInfo("mono", "GDCitizen.Example.exe " & host & " ""Crème brûlée au café noir"" ""Total 4,50 €""") With {.UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
            ex.EnvironmentVariables("MONO_CONFIG") = Path.Combine(Path.GetTempPath(), "citizen-mono.config")
            Dim p As Process = Process.Start(ex)
            Dim output As String = p.StandardOutput.ReadToEnd()
            p.WaitForExit()
            Assert.Contains("Init: True", output)
            ' Each line is expected between brackets and 20 characters wide: "Crème brûlée au
            ' café" is exactly 20, so the first line is cut there, and "Total 4,50 €" (12) is
            ' right-aligned behind 8 spaces with the euro sign shown as E.
            Assert.Equal("[Crème brûlée au café]", display.StandardOutput.ReadLine())
            Assert.Equal("[        Total 4,50 E]", display.StandardOutput.ReadLine())
        Finally
            Process.Start("kill", "-TERM " & display.Id).WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub Init_PortThatCannotBeOpened_FailsAndSendsNothing()
        ' A port path that doesn't exist makes Init fail; the error is expected to name Init and
        ' to carry the port part of Param, without ",9600".
        Dim driver As New GDCitizen.GGDCitizen(New GDevice.GDisplay With {.Param = "/nonexistent/ttyCIT,9600"})
        Assert.False(driver.Init())
        Dim err As GBasic.GError = New GBasic.GBGlobal().GB.Error
        Assert.Equal("Init", err.Method)
        Assert.Equal("/nonexistent/ttyCIT", err.Info)
        Assert.False(driver.InitOK)
        ' After the failed Init, InitOK stays False and Display is still expected to return True,
        ' while nothing reaches a port.
        Assert.True(driver.Display("a", "b"))
    End Sub
End Class
