''' <summary>AutoIncr: how much a barcode field's number grows from one copy to the next (003 sets 0).</summary>
Partial Public Class GRField
    Public AutoIncr As Integer
End Class
