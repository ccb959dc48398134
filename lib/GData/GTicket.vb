''' <summary>A row of the main data base's Ticket table (a product with its minimum unit).</summary>
Partial Public Class GTicket
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
    Public ProductType_CompanyCode As New GBasic.GBString
    Public ProductType_Code As New GBasic.GBString
    Public CustomerType_CompanyCode As New GBasic.GBString
    Public CustomerType_Code As New GBasic.GBString
    Public Unit_CompanyCode As New GBasic.GBString
    Public Unit_Code As New GBasic.GBString
End Class
