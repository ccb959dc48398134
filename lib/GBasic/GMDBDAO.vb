Imports System.Data
Imports Mono.Data.Sqlite

''' <summary>
''' The report work data base (an Access file opened through DAO in the program's first form), here a
''' SQLite file. Results come back as DAO recordsets or as GMDBResultSet.
''' </summary>
Public Class GMDBDAO
    Implements IDisposable

    Public Class GBase
        Public Name As String = ""
    End Class

    Public Base As New GBase
    Private Conn As SqliteConnection
    Private Trans As SqliteTransaction

    Public Function Init(ByVal Path As String) As Boolean
        Try
            Conn = New SqliteConnection("Data Source=" & Path.Replace("\", "/"))
            Conn.Open()
            Base.Name = Path
            Return True
        Catch ex As Exception
            Conn = Nothing
            Return False
        End Try
    End Function

    Public ReadOnly Property BaseType() As GDeclaration.EDBDriverType
        Get
            Return GDeclaration.EDBDriverType.EDDTSQLServer
        End Get
    End Property

    Public Function BeginTransaction() As Boolean
        If Trans Is Nothing Then Trans = Conn.BeginTransaction()
        Return True
    End Function

    Public Function EndTransaction(ByVal Commit As Boolean) As Boolean
        If Trans Is Nothing Then Return True
        If Commit Then Trans.Commit() Else Trans.Rollback()
        Trans = Nothing
        Return True
    End Function

    Public Function ExecuteQuery(ByVal Sql As String) As Boolean
        Try
            Using c As New SqliteCommand(Sql, Conn, Trans)
                c.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            Call (New GBGlobal).GB.Error.InitWithString(ex.Message, GDeclaration.EErrorLevel.ELError, "GMDBDAO", "ExecuteQuery", Sql)
            Return False
        End Try
    End Function

    Private Function Fill(ByVal Sql As String) As DataTable
        Dim t As New DataTable
        Try
            Using c As New SqliteCommand(Sql, Conn, Trans), a As New SqliteDataAdapter(c)
                a.Fill(t)
            End Using
            Return t
        Catch ex As Exception
            Call (New GBGlobal).GB.Error.InitWithString(ex.Message, GDeclaration.EErrorLevel.ELError, "GMDBDAO", "ExecuteQueryWithResult", Sql)
            Return Nothing
        End Try
    End Function

    Public Function ExecuteQueryWithResult(ByVal Sql As String, ByRef Rs As DAO.Recordset, ByRef NbRec As Integer) As Boolean
        Dim t As DataTable = Fill(Sql)
        NbRec = 0
        If t Is Nothing Then Return False
        Rs = New DAO.Recordset(t)
        NbRec = t.Rows.Count
        Return True
    End Function

    Public Function ExecuteQueryWithResult(ByVal Sql As String, ByRef Rs As GMDBResultSet, ByRef NbRec As Integer) As Boolean
        Dim t As DataTable = Fill(Sql)
        NbRec = 0
        If t Is Nothing Then Return False
        Rs = New GMDBResultSet(t)
        NbRec = t.Rows.Count
        Return True
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        If Conn IsNot Nothing Then Conn.Close()
        Conn = Nothing
    End Sub
End Class
