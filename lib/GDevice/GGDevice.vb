''' <summary>
''' The devices of this computer, as set in the device settings file INI\GDevice.ini of the program's folder
''' (GPATH, else the data folder above the program).
''' </summary>
Public Class GGDevice
    Private ConfigFN As String

    ''' <summary>Finds the device settings file. False when there is none.</summary>
    Public Function Init() As Boolean
        Dim GPath As String = Environment.GetEnvironmentVariable("GPATH")
        If String.IsNullOrEmpty(GPath) Then
            Dim Folder As String = AppDomain.CurrentDomain.BaseDirectory
            Do While Folder IsNot Nothing AndAlso Not Directory.Exists(Path.Combine(Folder, "data"))
                Folder = Path.GetDirectoryName(Folder.TrimEnd(Path.DirectorySeparatorChar))
            Loop
            If Folder Is Nothing Then Return False
            GPath = Path.Combine(Folder, "data")
        End If
        ConfigFN = Path.Combine(Path.Combine(GPath, "INI"), "GDevice.ini")
        Return File.Exists(ConfigFN)
    End Function

    ''' <summary>Reads section [Camera] (DirectShow = 0/1, NumDriver). False when no camera is set.</summary>
    Public Function FindCamera(ByRef Camera As GCamera) As Boolean
        Dim Values As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim InCamera As Boolean = False
        For Each Line As String In File.ReadAllLines(ConfigFN)
            Line = Line.Trim()
            If Line.StartsWith("[") Then
                InCamera = String.Equals(Line, "[Camera]", StringComparison.OrdinalIgnoreCase)
            ElseIf InCamera AndAlso Line.Contains("=") Then
                Values(Line.Substring(0, Line.IndexOf("=")).Trim()) = Line.Substring(Line.IndexOf("=") + 1).Trim()
            End If
        Next
        If Not Values.ContainsKey("NumDriver") Then Return False

        Camera = New GCamera
        Camera.DirectShow = Values.ContainsKey("DirectShow") AndAlso Values("DirectShow") = "1"
        Camera.NumDriver = CInt(Values("NumDriver"))
        Return True
    End Function
End Class
