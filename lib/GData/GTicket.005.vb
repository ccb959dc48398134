Partial Public Class GTicket
    Public MinUnit As Integer
    Public TaxCode As New GBasic.GBString
    Public Tax_CompanyCode As New GBasic.GBString
End Class
