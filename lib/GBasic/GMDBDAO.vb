''' <summary>
''' The report work data base (an Access file opened through DAO in the program's first form), here a
''' SQLite file opened by path. Results come back as GMDBResultSet or as DAO recordsets.
''' </summary>
Public Class GMDBDAO
    Inherits GMDB

    Public Class GBase
        Public Name As String = ""
    End Class

    Public Base As New GBase

    Public Shadows Function Init(ByVal Path As String) As Boolean
        Base.Name = Path
        Return MyBase.Init(Path)
    End Function

    Public Overloads Function ExecuteQueryWithResult(ByVal Sql As String, ByRef Rs As DAO.Recordset, ByRef NbRec As Integer) As Boolean
        Dim r As GMDBResultSet = Nothing
        If Not MyBase.ExecuteQueryWithResult(Sql, r, NbRec) Then Return False
        Dim t As New System.Data.DataTable
        For Each n As String In r.Names
            t.Columns.Add(n, GetType(Object))
        Next
        While Not r.EOF
            t.Rows.Add(r.CurrentRow)
            r.MoveNext()
        End While
        Rs = New DAO.Recordset(t)
        Return True
    End Function
End Class
