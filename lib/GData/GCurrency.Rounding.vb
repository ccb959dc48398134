Partial Public Class GCurrency
    ''' <summary>
    ''' The amount rounded to the currency's decimals (those of CFormat, two when it has none).
    ''' </summary>
    Public Function FormatCurrWithPointDouble(ByVal Amount As Double) As Double
        Dim Decimals As Integer = 2
        If CFormat.Value.Contains(".") Then Decimals = CFormat.Value.Length - CFormat.Value.IndexOf(".") - 1
        Return Math.Round(Amount, Decimals, MidpointRounding.AwayFromZero)
    End Function
End Class
