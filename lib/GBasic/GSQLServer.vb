''' <summary>
''' Creates a data base from its SQL script. The data base server of this program is SQLite: the
''' data base named Name is the file GB.GPath\DB\Name.mdb.
''' </summary>
Public Class GSQLServer
    Private Connected As Boolean

    Public Function Connect(ByVal Server As String, ByVal UserName As String, ByVal Password As String) As Boolean
        Connected = True
        Return True
    End Function

    Public Shared Function DataBaseFile(ByVal Name As String) As String
        Return (New GBGlobal().GB.GPath & "\DB\" & Name & ".mdb").Replace("\"c, System.IO.Path.DirectorySeparatorChar)
    End Function

    ''' <summary>
    ''' Runs the script into a new data base; False when it exists already or the script fails.
    ''' </summary>
    Public Function CreateDatabase(ByVal Name As String, ByVal ScriptPath As String, ByVal FileName As String) As Boolean
        Dim File As String = DataBaseFile(Name)
        If Not Connected OrElse System.IO.File.Exists(File) OrElse Not System.IO.File.Exists(ScriptPath) Then Return False
        System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(File))
        Using Connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & File)
            Connection.Open()
            Using Cmd As Mono.Data.Sqlite.SqliteCommand = Connection.CreateCommand()
                Cmd.CommandText = System.IO.File.ReadAllText(ScriptPath)
                Cmd.ExecuteNonQuery()
            End Using
        End Using
        Return True
    End Function

    Public Sub Disconnect()
        Connected = False
    End Sub

    ''' <summary>
    ''' Scripts ship beside the libraries that own their tables.
    ''' </summary>
    Public Shared Function GetScriptPath(ByVal ScriptName As String) As String
        Return System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ScriptName)
    End Function
End Class
