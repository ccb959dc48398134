' Stand-in for the DAO COM library's Field: one value of the current row of a Recordset.
Public Class Field
    Public ReadOnly Value As Object

    Public Sub New(ByVal v As Object)
        Value = v
    End Sub
End Class
