''' <summary>A product type (product category of the access-control catalogue by its external reference).</summary>
Partial Public Class GProductType
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
    Public ExternalRef As New GBasic.GBString
End Class
