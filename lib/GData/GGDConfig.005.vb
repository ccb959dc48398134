Partial Public Class GGDConfig
    Public CompanyCode As New GBasic.GBString
    Public MainCurrency_Code As New GBasic.GBString
    Public TermPayment_CompanyCode As New GBasic.GBString
End Class
