''' <summary>
''' A currency with the number of decimals its amounts keep.
''' </summary>
Public Class GCurrency
    Public Code As New GBasic.GBString
    Public Decimals As Integer = 2

    ''' <summary>
    ''' The amount rounded to the currency's decimals.
    ''' </summary>
    Public Function FormatCurrWithPointDouble(ByVal Amount As Double) As Double
        Return Math.Round(Amount, Decimals, MidpointRounding.AwayFromZero)
    End Function
End Class
