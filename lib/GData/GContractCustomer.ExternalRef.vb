''' <summary>Contract customers by external reference (the DTA contact id), for the DTA provider (003).</summary>
Partial Public Class GContractCustomer
    Public ExternalRef As New GBasic.GBString

    Public Shared Function FindByExternalRef(ByVal ExternalRef As Object) As GBasic.GGenericCollection(Of GContractCustomer)
        Return GGData.Rows(Of GContractCustomer)("SELECT * FROM ContractCustomer WHERE ExternalRef=@p0", GGData.Text(ExternalRef))
    End Function
End Class
