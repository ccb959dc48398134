''' <summary>
''' How a client is identified at the cash desk (one card or several, card or badge number) and the
''' contract customer the client's sales are invoiced to.
''' </summary>
Partial Public Class GClient
    Public CardQuantity As GDeclaration.ECardQuantity
    Public ICCard As New GBasic.GBString
    Public NumBagde As New GBasic.GBString
    Public ContractCustomer_CompanyCode As New GBasic.GBString
    Public ContractCustomer_Code As New GBasic.GBString
End Class
