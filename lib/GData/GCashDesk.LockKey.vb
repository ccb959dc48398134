''' <summary>The cash desk of a computer, by its lock key (DTA provider, 003).</summary>
Partial Public Class GCashDesk
    Public LockKey As New GBasic.GBString

    Public Function FindWithLockKey(ByVal CompanyCode As GBasic.GBString, ByVal Key As GBasic.GBString) As Boolean
        Dim found = GGData.Rows(Of GCashDesk)("SELECT * FROM CashDesk WHERE CompanyCode=@p0 AND LockKey=@p1", CompanyCode.Value, Key.Value)
        If found.Count = 0 Then Return False
        Code.Value = found(1).Code.Value
        Label.Value = found(1).Label.Value
        LockKey.Value = Key.Value
        Return True
    End Function
End Class
