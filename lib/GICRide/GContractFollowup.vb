''' <summary>
''' A contract customer with the ride contract its rides are billed under.
''' </summary>
Public Class GContractFollowup
    Public ContractCustomer As GData.GContractCustomer
    Public Contract As New GDCRide.GContract
End Class
