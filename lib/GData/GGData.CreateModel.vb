''' <summary>The member of GGData that the configurator (001) calls: the local model made anew.</summary>
Partial Public Class GGData
    ''' <summary>Closes the main data base, removes its file and opens it again, made from GData.sql.</summary>
    Public Function CreateModel() As Boolean
        If MDB IsNot Nothing Then MDB.Dispose()
        Dim path As String = DataBase.Connection.ConnectionString.Substring("Data Source=".Length)
        DataBase.Connection.Close()
        Mono.Data.Sqlite.SqliteConnection.ClearAllPools()
        If System.IO.File.Exists(path) Then System.IO.File.Delete(path)
        Return Init()
    End Function
End Class
