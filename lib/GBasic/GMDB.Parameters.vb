Imports Mono.Data.Sqlite

''' <summary>Queries whose values are given apart, as parameters @p0, @p1, ... in their order.</summary>
Partial Public Class GMDB
    Private Function NewCommand(ByVal Query As String, ByVal Values() As Object) As SqliteCommand
        Dim cmd As SqliteCommand = NewCommand(Query)
        For i As Integer = 0 To Values.Length - 1
            ' Values ("a", Nothing) bind @p0 = 'a' and @p1 = NULL.
            cmd.Parameters.AddWithValue("@p" & i, If(Values(i), DBNull.Value))
        Next
        Return cmd
    End Function

    Public Function ExecuteParamQuery(ByVal Query As String, ByVal ParamArray Values() As Object) As Boolean
        Try
            Using cmd As SqliteCommand = NewCommand(Query, Values)
                cmd.ExecuteNonQuery()
            End Using
            Return True
        Catch ex As Exception
            SetError(ex, "ExecuteParamQuery", Query)
            Return False
        End Try
    End Function

    Public Function ExecuteParamQueryWithResult(ByVal Query As String, ByRef Result As GMDBResultSet, ByVal ParamArray Values() As Object) As Boolean
        Try
            Using cmd As SqliteCommand = NewCommand(Query, Values), reader As IDataReader = cmd.ExecuteReader()
                ' GMDBResultSet reads the rows before Using closes the reader.
                Result = New GMDBResultSet(reader)
            End Using
            Return True
        Catch ex As Exception
            SetError(ex, "ExecuteParamQueryWithResult", Query)
            Result = Nothing
            Return False
        End Try
    End Function
End Class
