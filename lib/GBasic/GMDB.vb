Imports System.IO
Imports Mono.Data.Sqlite

''' <summary>
''' The data base behind a data source name (DSN). Each DSN is a SQLite file: a DSN that is a
''' path (it holds a folder separator or an extension) names the file itself, relative to GPath
''' unless rooted; a DSN saved as an ODBC data source is the file of its DBQ value; any other DSN
''' is the file &lt;GPath&gt;\Db\&lt;DSN&gt;.db. A file that doesn't
''' exist is created, and the schema script &lt;DSN&gt;.sql found beside it (or else in the
''' program's folder) is run on it. SQL errors go to GBGlobal's GB.Error and give False.
''' </summary>
Partial Public Class GMDB
    Implements IDisposable

    Private mConnection As SqliteConnection
    Private mTransaction As SqliteTransaction
    Private mDepth As Integer
    Private mTransactionOK As Boolean

    ''' <summary>The SQL dialect that the queries are written in for this data base.</summary>
    Public ReadOnly Property BaseType() As GDeclaration.EDBDriverType
        Get
            Return GDeclaration.EDBDriverType.gServer
        End Get
    End Property

    Public Shared Function DataBaseFile(ByVal DSN As String) As String
        Dim name As String = DSN.Replace("\"c, Path.DirectorySeparatorChar)
        Dim root As String = GBGlobal.Instance.GPath
        Dim dbq As Object = OdbcValue(DSN, "DBQ")
        If dbq IsNot Nothing Then Return CStr(dbq).Replace("\"c, Path.DirectorySeparatorChar)
        If name.IndexOf(Path.DirectorySeparatorChar) < 0 AndAlso Not Path.HasExtension(name) Then
            Return Path.Combine(Path.Combine(root, "Db"), name & ".db")
        End If
        If Path.IsPathRooted(name) Then Return name
        Return Path.Combine(root, name)
    End Function

    ''' <summary>A value of the ODBC data source DSN (registry key HKLM\Software\ODBC\ODBC.INI\DSN), or Nothing.</summary>
    Private Shared Function OdbcValue(ByVal DSN As String, ByVal Name As String) As Object
        If DSN.IndexOfAny("\/.".ToCharArray()) >= 0 Then Return Nothing
        Using k As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("Software\ODBC\ODBC.INI\" & DSN)
            If k Is Nothing Then Return Nothing
            Return k.GetValue(Name)
        End Using
    End Function

    Public Function Init(ByVal DSN As String) As Boolean
        Try
            Dim file As String = DataBaseFile(DSN)
            Dim isNew As Boolean = Not IO.File.Exists(file)
            ' A data base on a server is made by the server (GSQLServer.CreateDatabase), not here.
            If isNew AndAlso OdbcValue(DSN, "Server") IsNot Nothing Then Return False
            If isNew Then Directory.CreateDirectory(Path.GetDirectoryName(file))
            mConnection = New SqliteConnection("Data Source=" & file & ";Version=3;")
            mConnection.Open()
            If isNew Then
                Dim script As String = Path.ChangeExtension(file, ".sql")
                If Not IO.File.Exists(script) Then script = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Path.GetFileNameWithoutExtension(file) & ".sql")
                If IO.File.Exists(script) AndAlso Not ExecuteQuery(IO.File.ReadAllText(script)) Then Return False
            End If
            Return True
        Catch ex As Exception
            SetError(ex, "Init", DSN)
            Return False
        End Try
    End Function

    Private Sub SetError(ByVal ex As Exception, ByVal Method As String, ByVal Query As String)
        Dim err As GError = GBGlobal.Instance.Error
        err.InitWithStringAndLog(GBasicCS.TraceLevel.Error, ex.Message, "GMDB", Method, Query)
        Dim sq As SqliteException = TryCast(ex, SqliteException)
        If sq IsNot Nothing Then
            err.IsDuplicateKeyError = ex.Message.Contains("UNIQUE constraint") OrElse ex.Message.Contains("PRIMARY KEY")
            err.IsForeignKeyViolationError = ex.Message.Contains("FOREIGN KEY constraint")
        End If
    End Sub

    Private Function NewCommand(ByVal Query As String) As SqliteCommand
        Dim cmd As New SqliteCommand(Dialect(Query), mConnection)
        cmd.Transaction = mTransaction
        Return cmd
    End Function

    ''' <summary>Starts a transaction; nested calls join the outer one.</summary>
    Public Function BeginTransaction() As Boolean
        Try
            If mDepth = 0 Then
                mTransaction = mConnection.BeginTransaction()
                mTransactionOK = True
            End If
            mDepth += 1
            Return True
        Catch ex As Exception
            SetError(ex, "BeginTransaction", "")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Ends a transaction: the outermost one commits when every EndTransaction said OK, else
    ''' rolls back. Returns False when the commit or roll back failed.
    ''' </summary>
    Public Function EndTransaction(ByRef OK As Boolean) As Boolean
        If mDepth = 0 Then Return False
        mTransactionOK = mTransactionOK AndAlso OK
        mDepth -= 1
        If mDepth > 0 Then Return True
        Try
            If mTransactionOK Then mTransaction.Commit() Else mTransaction.Rollback()
            Return True
        Catch ex As Exception
            SetError(ex, "EndTransaction", "")
            Return False
        Finally
            mTransaction.Dispose()
            mTransaction = Nothing
        End Try
    End Function

    Public Function ExecuteQuery(ByVal Query As String) As Boolean
        Try
            Using cmd As SqliteCommand = NewCommand(Query)
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            SetError(ex, "ExecuteQuery", Query)
            Return False
        End Try
    End Function

    ''' <summary>Runs a SELECT; Result holds its rows and Count their number.</summary>
    Public Function ExecuteQueryWithResult(ByVal Query As String, ByRef Result As GMDBResultSet, ByRef Count As Integer) As Boolean
        Try
            Using cmd As SqliteCommand = NewCommand(Query), reader As IDataReader = cmd.ExecuteReader()
                Result = New GMDBResultSet(reader)
            End Using
            Count = Result.RowCount
            Return True
        Catch ex As Exception
            SetError(ex, "ExecuteQueryWithResult", Query)
            Result = Nothing
            Count = 0
            Return False
        End Try
    End Function

    Public Function ExecuteQueryWithResultNoNbr(ByVal Query As String, ByRef Result As GMDBResultSet) As Boolean
        Dim n As Integer
        Return ExecuteQueryWithResult(Query, Result, n)
    End Function

    ''' <summary>SQLite keeps text as Unicode, so the query stands as it is.</summary>
    Public Function MakeQueryUnicode(ByVal Query As String) As String
        Return Query
    End Function

    ' SQLite locks the whole file while a transaction writes, so the locks below have nothing
    ' more to do.
    Public Function LockDatabase() As Boolean
        Return True
    End Function

    Public Function UnLockDatabase() As Boolean
        Return True
    End Function

    Public Function LockTable(ByVal Table As String) As Boolean
        Return True
    End Function

    Public Function UnLockTable(ByVal Table As String) As Boolean
        Return True
    End Function

    Public Function UnLockAll() As Boolean
        Return True
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If mTransaction IsNot Nothing Then mTransaction.Dispose()
        mTransaction = Nothing
        mDepth = 0
        If mConnection IsNot Nothing Then mConnection.Dispose()
        mConnection = Nothing
    End Sub
End Class
