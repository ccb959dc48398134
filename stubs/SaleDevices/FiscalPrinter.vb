' Stand-in for the fiscal device: each receipt's lines go to Devices/Fiscal.log.
Public Class FiscalPrinter
    Inherits GAutomat.GFiscalDevice

    Public Overrides Function WriteReceipt(ByVal Lines As String(), ByVal IsCopy As Boolean) As Boolean
        Devices.Log("Fiscal.log", If(IsCopy, "copy", "receipt") & vbLf & String.Join(vbLf, Lines))
        Return True
    End Function
End Class
