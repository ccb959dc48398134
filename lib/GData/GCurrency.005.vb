Partial Public Class GCurrency
    ''' <summary>The amount with the currency's decimals and its code, e.g. "12.50 EUR".</summary>
    Public Function FormatCurr(ByVal Amount As Double) As String
        Return FormatCurrWithPointDouble(Amount).ToString("F" & Decimals, Globalization.CultureInfo.InvariantCulture) & " " & Code.Value
    End Function
End Class
