Partial Public Class GCurrency
    ''' <summary>The amount as the currency shows it, with its symbol.</summary>
    Public Function FormatCurr(ByVal Amount As Double) As String
        Return FormatCurrency(Amount, True)
    End Function
End Class
