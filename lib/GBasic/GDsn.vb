''' <summary>
''' A data source name: which driver, server or file, and data base it stands for. Save keeps it
''' in GB.GPath\INI\ODBC.ini, where GetDSN finds it again.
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

    Private Shared Function IniFile() As GConfig
        Dim Ini As New GConfig
        Ini.Init(New GBGlobal().GB.GPath & "\INI\ODBC.ini")
        Return Ini
    End Function

    Public Function Save() As Boolean
        Dim Ini As GConfig = IniFile()
        Return Ini.WriteString(Name, "Driver", Driver) And Ini.WriteString(Name, "Server", Server) And Ini.WriteString(Name, "Database", DataBase)
    End Function

    Public Shared Function GetDSN(ByVal Name As String) As GDsn
        Dim Ini As GConfig = IniFile()
        Dim Dsn As New GDsn
        Dsn.Name = Name
        If Not Ini.ReadString(Name, "Driver", "", Dsn.Driver) OrElse Dsn.Driver = "" Then Return Nothing
        Ini.ReadString(Name, "Server", "", Dsn.Server)
        Ini.ReadString(Name, "Database", "", Dsn.DataBase)
        Return Dsn
    End Function
End Class
