''' <summary>
''' The data a till session's signature covers under the French fiscal rule: the session
''' reference, then per tax rate the signed quantity and amount of its sales.
''' </summary>
Public Class SignCashState
    Private ReadOnly Reference As String
    Private ReadOnly Totals As New SortedDictionary(Of Double, Double())

    Public Sub New(ByVal CashStateRef As String)
        Reference = CashStateRef
    End Sub

    Public Sub AddOperation(ByVal Quantity As Double, ByVal Amount As Double, ByVal TaxRate As Double)
        If Not Totals.ContainsKey(TaxRate) Then Totals(TaxRate) = New Double() {0, 0}
        Totals(TaxRate)(0) += Quantity
        Totals(TaxRate)(1) += Amount
    End Sub

    Public Function GetDataToSign() As Byte()
        Dim Text As New System.Text.StringBuilder(Reference)
        For Each T As KeyValuePair(Of Double, Double()) In Totals
            Text.Append(";" & T.Key.ToString("0.00", Globalization.CultureInfo.InvariantCulture) & ":" & T.Value(0).ToString(Globalization.CultureInfo.InvariantCulture) & ":" & T.Value(1).ToString("0.00", Globalization.CultureInfo.InvariantCulture))
        Next
        Return System.Text.Encoding.UTF8.GetBytes(Text.ToString())
    End Function
End Class
