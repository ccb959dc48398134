''' <summary>The member of GCashDesk that the catalogue importer (004) uses: update (its label).</summary>
Partial Public Class GCashDesk
    Public Function Update(ByRef InTransaction As Boolean) As Boolean
        Return GGData.DataBase.Execute("UPDATE CashDesk SET Label=@p0 WHERE Code=@p1 AND LockKey=@p2", Label.Value, Code.Value, LockKey.Value)
    End Function
End Class
