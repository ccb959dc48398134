''' <summary>
''' A more-info definition (an extra value asked at sale), by code, external reference or DTA attribute key.
''' </summary>
Public Class GMoreInfo
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
    Public ExternalRef As New GBasic.GBString
    Public DTAKey As New GBasic.GBString
    Public InfoList_CompanyCode As New GBasic.GBString
    Public InfoListCode As New GBasic.GBString
    Public MIType As GDeclaration.EMoreInfoType

    Public Shared Function FindByDTAKey(ByVal DTAKey As Object) As GBasic.GGenericCollection(Of GMoreInfo)
        Return GGData.Rows(Of GMoreInfo)("SELECT * FROM MoreInfo WHERE DTAKey=@p0", GGData.Text(DTAKey))
    End Function

    Public Shared Function FindByExternalRef(ByVal ExternalRef As Object) As GBasic.GGenericCollection(Of GMoreInfo)
        Return GGData.Rows(Of GMoreInfo)("SELECT * FROM MoreInfo WHERE ExternalRef=@p0", GGData.Text(ExternalRef))
    End Function
End Class
