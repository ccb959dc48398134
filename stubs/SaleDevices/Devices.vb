' Stand-in for the sale's devices: the folder <GPath>/Devices holds what they were sent.
''' <summary>The folder of the device stand-ins' files.</summary>
Friend Module Devices
    Friend Function File(ByVal Name As String) As String
        Dim d As String = Path.Combine((New GBasic.GBGlobal).GB.GPath, "Devices")
        Directory.CreateDirectory(d)
        Return Path.Combine(d, Name)
    End Function

    Friend Sub Log(ByVal Name As String, ByVal Text As String)
        IO.File.AppendAllText(File(Name), Date.Now.ToString("s") & " " & Text & vbLf)
    End Sub
End Module
