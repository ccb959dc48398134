Partial Public Class GTicket
    ''' <summary>
    ''' With Tax_CompanyCode, names the ticket's tax by company and code.
    ''' </summary>
    Public TaxCode As New GBasic.GBString
    Public Tax_CompanyCode As New GBasic.GBString
End Class
