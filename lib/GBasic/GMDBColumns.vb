''' <summary>The columns of the current row of a GMDBResultSet, by name (any case) or index from 0.</summary>
Public Class GMDBColumns
    ''' <summary>
    ''' The result set whose Names and current row every lookup reads, so a fetched column reflects
    ''' the cursor position at that moment.
    ''' </summary>
    Private ReadOnly mSet As GMDBResultSet

    Friend Sub New(ByVal ResultSet As GMDBResultSet)
        mSet = ResultSet
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return mSet.Names.Length
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal Key As Object) As GMDBColumn
        Get
            Dim i As Integer
            ' A string key matches a name in any case, and the first of duplicate names wins; any
            ' other key goes through CInt and indexes Names from 0.
            If TypeOf Key Is String Then
                i = Array.FindIndex(mSet.Names, Function(n) String.Equals(n, CStr(Key), StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New IndexOutOfRangeException("Column not found: " & CStr(Key))
            Else
                i = CInt(Key)
            End If
            Return New GMDBColumn(mSet.Names(i), mSet.CurrentRow(i))
        End Get
    End Property
End Class
