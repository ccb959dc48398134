Partial Public Class GGBasic

    ''' <summary>
    ''' An access-control serial number "Permission-Stock" followed by its Luhn check digit
    ''' (LuhnCheck of the two parts): "Permission-Stock-Key" with WithSeparator, else the three
    ''' run together. A number without "-" is taken as the stock part alone; "" stays "".
    ''' </summary>
    Public Shared Function FormatSerialNumberWithLuhnKey(ByVal SerialNumber As String, ByVal WithSeparator As Boolean) As String
        If String.IsNullOrEmpty(SerialNumber) Then Return ""
        Dim i As Integer = SerialNumber.IndexOf("-"c)
        Dim permission As String = If(i < 0, "", SerialNumber.Substring(0, i))
        Dim stock As String = SerialNumber.Substring(i + 1)
        Dim key As String = CStr(LuhnCheck(permission, stock))
        Dim sep As String = If(WithSeparator, "-", "")
        Return If(permission = "", stock & sep & key, permission & sep & stock & sep & key)
    End Function
End Class
