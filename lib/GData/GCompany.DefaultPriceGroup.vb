''' <summary>The members of GCompany that the DTA provider (003) uses: its default price group, all companies.</summary>
Partial Public Class GCompany
    Public PriceGroup_CompanyCode As New GBasic.GBString
    Public PriceGroup_Code As New GBasic.GBString

    Public Shared Function GetAllCompanies() As GBasic.GGenericCollection(Of GCompany)
        Return GGData.Rows(Of GCompany)("SELECT * FROM Company ORDER BY Code")
    End Function
End Class
