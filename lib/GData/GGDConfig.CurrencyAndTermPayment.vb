Partial Public Class GGDConfig
    ''' <summary>
    ''' GCurrency.Update gives the currency with this code CurrencyType 1.
    ''' </summary>
    Public MainCurrency_Code As New GBasic.GBString
    Public TermPayment_CompanyCode As New GBasic.GBString
End Class
