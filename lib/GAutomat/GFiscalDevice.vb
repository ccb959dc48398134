''' <summary>Base of the fiscal device drivers: they register a receipt's lines.</summary>
Public MustInherit Class GFiscalDevice
    Public MustOverride Function WriteReceipt(ByVal Lines As String(), ByVal IsCopy As Boolean) As Boolean
End Class
