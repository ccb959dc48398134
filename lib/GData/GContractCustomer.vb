''' <summary>
''' A contract customer.
''' </summary>
Public Class GContractCustomer
End Class
