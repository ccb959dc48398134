Partial Public Class GContractCustomer
    Public Valid As New GBasic.GBBoolean
    ''' <summary>The ride contract the customer's rides are billed under (GDCRide); empty for none.</summary>
    Public RideContract_CompanyCode As New GBasic.GBString
    Public RideContract_Code As New GBasic.GBString
End Class
