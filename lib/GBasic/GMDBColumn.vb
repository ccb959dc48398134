''' <summary>One column of the current row of a GMDBResultSet; Value is DBNull.Value for NULL.</summary>
Public Class GMDBColumn
    Public Name As String
    Public Value As Object

    Public Sub New(ByVal Name As String, ByVal Value As Object)
        Me.Name = Name
        Me.Value = Value
    End Sub
End Class
