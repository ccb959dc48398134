''' <summary>
''' A customer invoiced under a contract.
''' </summary>
Partial Public Class GContractCustomer
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Name As New GBasic.GBString
End Class
