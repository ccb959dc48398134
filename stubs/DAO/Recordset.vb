' Stand-in for the DAO COM library's Recordset (Windows data access objects): the rows of one query,
' read from SQLite by GBasic.GMDBDAO and handed on here. Only the members the program calls.
Imports System.Data

Public Class Recordset
    Private ReadOnly Rows As DataTable
    Private Pos As Integer

    Public Sub New(ByVal Table As DataTable)
        Rows = Table
    End Sub

    Public ReadOnly Property RecordCount() As Integer
        Get
            Return Rows.Rows.Count
        End Get
    End Property

    Public ReadOnly Property EOF() As Boolean
        Get
            Return Pos >= Rows.Rows.Count
        End Get
    End Property

    Public Sub MoveNext()
        Pos += 1
    End Sub

    Public ReadOnly Property Fields(ByVal Name As Object) As Field
        Get
            Return New Field(Rows.Rows(Pos)(Name))
        End Get
    End Property

    Public Sub Close()
    End Sub
End Class
