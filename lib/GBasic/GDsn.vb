''' <summary>
''' A data source name: which driver, server or file, and data base it stands for. Save keeps it as
''' an ODBC data source (registry key HKLM\Software\ODBC\ODBC.INI\Name), where GetDSN and GMDB.Init
''' find it again: DBQ is the data base's file (for a server data base, the file the server keeps it
''' in, GSQLServer.DataBaseFile).
''' </summary>
Public Class GDsn
    Public Name As String = ""
    Public Driver As String = ""
    Public Server As String = ""
    Public DataBase As String = ""

    Public Sub InitAccess(ByVal Name As String, ByVal FileName As String)
        Me.Name = Name : Driver = "ACCESS" : Server = "" : DataBase = FileName
    End Sub

    Public Sub InitSQLServer(ByVal Name As String, ByVal Server As String, ByVal DataBase As String)
        Me.Name = Name : Driver = "SQL" : Me.Server = Server : Me.DataBase = DataBase
    End Sub

    Private Shared Function Key(ByVal Name As String) As String
        Return "Software\ODBC\ODBC.INI\" & Name
    End Function

    Public Function Save() As Boolean
        Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(Key(Name))
            k.SetValue("Driver", Driver)
            k.SetValue("Database", DataBase)
            If Driver = "SQL" Then
                k.SetValue("Server", Server)
                k.SetValue("DBQ", GSQLServer.DataBaseFile(DataBase))
            Else
                k.DeleteValue("Server", False)
                k.SetValue("DBQ", DataBase)
            End If
        End Using
        Return True
    End Function

    Public Shared Function GetDSN(ByVal Name As String) As GDsn
        Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Key(Name))
            If k Is Nothing Then Return Nothing
            Dim Dsn As New GDsn
            Dsn.Name = Name
            Dsn.Driver = CStr(k.GetValue("Driver", ""))
            Dsn.Server = CStr(k.GetValue("Server", ""))
            Dsn.DataBase = CStr(k.GetValue("Database", ""))
            Return Dsn
        End Using
    End Function
End Class
