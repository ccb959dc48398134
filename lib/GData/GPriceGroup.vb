''' <summary>
''' A price group (price category of the access-control catalogue by its external reference).
''' </summary>
Public Class GPriceGroup
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
    Public ExternalRef As New GBasic.GBString

    Public Shared Function FindByExternalRef(ByVal ExternalRef As Object) As GBasic.GGenericCollection(Of GPriceGroup)
        Return GGData.Rows(Of GPriceGroup)("SELECT * FROM PriceGroup WHERE ExternalRef=@p0", GGData.Text(ExternalRef))
    End Function
End Class
