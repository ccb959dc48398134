''' <summary>A GBString read from a column object itself (as RDO's default property allowed).</summary>
Partial Public Class GBString
    Public Sub SQLToVB(ByVal Column As GMDBColumn)
        Value = ConvertFromSQL(Column.Value)
    End Sub
End Class
