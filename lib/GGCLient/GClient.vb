''' <summary>
''' A client card holder of the client data base.
''' </summary>
Public Class GClient
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public CardQuantity As GDeclaration.ECardQuantity
    Public ICCard As New GBasic.GBString
    Public NumBagde As New GBasic.GBString
    Public ContractCustomer_CompanyCode As New GBasic.GBString
    Public ContractCustomer_Code As New GBasic.GBString
End Class
