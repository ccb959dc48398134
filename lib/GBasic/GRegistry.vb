''' <summary>
''' Reads a value of the system registry under Hkey\Path.
''' </summary>
Public Class GRegistry
    Public Hkey As GDeclaration.HKEY_REGISTRY
    Public Path As String = ""

    Public Function ReadString(ByVal Name As String, ByRef Value As String) As Boolean
        Dim root As Microsoft.Win32.RegistryKey
        ' Any Hkey other than HKEY_LOCAL_MACHINE reads from HKEY_CURRENT_USER.
        If Hkey = GDeclaration.HKEY_REGISTRY.HKEY_LOCAL_MACHINE Then
            root = Microsoft.Win32.Registry.LocalMachine
        Else
            root = Microsoft.Win32.Registry.CurrentUser
        End If
        ' OpenSubKey opens read-only and gives Nothing when Path is absent; on every False return,
        ' Value keeps what the caller passed in.
        Using k As Microsoft.Win32.RegistryKey = root.OpenSubKey(Path)
            If k Is Nothing Then Return False
            Dim v As Object = k.GetValue(Name)
            If v Is Nothing Then Return False
            ' CStr turns non-string data, such as a DWORD 5, into text such as "5".
            Value = CStr(v)
        End Using
        Return True
    End Function
End Class
