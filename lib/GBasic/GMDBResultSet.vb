''' <summary>
''' The rows a query gave, read at once, with a cursor on the current row: EOF once past the
''' last row, MoveNext to step, rdoColumns (or the default property) for the current row.
''' </summary>
Partial Public Class GMDBResultSet
    Friend Names() As String
    Private ReadOnly mRows As List(Of Object())
    Private mPos As Integer
    Public ReadOnly rdoColumns As GMDBColumns

    Friend Sub New(ByVal Reader As IDataReader)
        ReDim Names(Reader.FieldCount - 1)
        For i As Integer = 0 To Reader.FieldCount - 1
            Names(i) = Reader.GetName(i)
        Next
        mRows = New List(Of Object())
        While Reader.Read()
            Dim row(Reader.FieldCount - 1) As Object
            Reader.GetValues(row)
            mRows.Add(row)
        End While
        rdoColumns = New GMDBColumns(Me)
    End Sub

    Friend ReadOnly Property CurrentRow() As Object()
        Get
            If EOF Then Throw New InvalidOperationException("No current row")
            Return mRows(mPos)
        End Get
    End Property

    Public ReadOnly Property RowCount() As Integer
        Get
            Return mRows.Count
        End Get
    End Property

    Public ReadOnly Property EOF() As Boolean
        Get
            Return mPos >= mRows.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Key As Object) As GMDBColumn
        Get
            Return rdoColumns(Key)
        End Get
    End Property

    Public Sub MoveNext()
        mPos += 1
    End Sub

    Public Sub Close()
        mRows.Clear()
        mPos = 0
    End Sub
End Class
