Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' Message texts by domain and code, from a message data base: a SQLite file whose schema is
''' GMMessage.sql. When the file is missing but a script of the same name with the extension
''' .sql stands beside it (its INSERT lines), the file is made from the schema and that script.
''' </summary>
Partial Public Class GMMessage
    Private mFile As String

    ''' <summary>Opens the message data base FileName; False when it doesn't exist and can't be made.</summary>
    Public Function Init(ByVal FileName As String) As Boolean
        Dim file As String = FileName.Replace("\"c, Path.DirectorySeparatorChar)
        Try
            If Not IO.File.Exists(file) Then
                Dim script As String = Path.ChangeExtension(file, ".sql")
                If Not IO.File.Exists(script) Then Return False
                Using con As SqliteConnection = Open(file), cmd As New SqliteCommand(Schema() & IO.File.ReadAllText(script), con)
                    cmd.ExecuteNonQuery()
                End Using
            End If
            mFile = file
            Return True
        Catch ex As Exception
            If IO.File.Exists(file) Then IO.File.Delete(file)
            Return False
        End Try
    End Function

    Private Shared Function Schema() As String
        Using s As Stream = GetType(GMMessage).Assembly.GetManifestResourceStream("GMMessage.sql"), r As New StreamReader(s)
            Return r.ReadToEnd()
        End Using
    End Function

    Private Shared Function Open(ByVal File As String) As SqliteConnection
        Dim con As New SqliteConnection("Data Source=" & File & ";Version=3;")
        con.Open()
        Return con
    End Function

    ''' <summary>The default text of message Code in Domain, or "" when there is none.</summary>
    Public Function FindMessage(ByVal Domain As Integer, ByVal Code As Integer) As String
        Return FindMessageWithLanguage(Domain, Code, "")
    End Function

    ''' <summary>The text of message Code in Domain for Language, else its default text, else "".</summary>
    Public Function FindMessageWithLanguage(ByVal Domain As Integer, ByVal Code As Integer, ByVal Language As String) As String
        If mFile Is Nothing Then Return ""
        Using con As SqliteConnection = Open(mFile), cmd As New SqliteCommand("SELECT Text FROM Message WHERE Domain=@d AND Code=@c AND Language IN (@l, '') ORDER BY Language DESC LIMIT 1", con)
            cmd.Parameters.AddWithValue("@d", Domain)
            cmd.Parameters.AddWithValue("@c", Code)
            cmd.Parameters.AddWithValue("@l", If(Language, ""))
            Dim r As Object = cmd.ExecuteScalar()
            If r Is Nothing OrElse IsDBNull(r) Then Return ""
            Return CStr(r)
        End Using
    End Function
End Class
