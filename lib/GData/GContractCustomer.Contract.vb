''' <summary>
''' The contract a customer is invoiced under.
''' </summary>
Partial Public Class GContractCustomer
    Public Contract_CompanyCode As New GBasic.GBString
    Public Contract_Code As New GBasic.GBString
End Class
