''' <summary>A support (ticket medium of the access-control catalogue by its external reference).</summary>
Public Class GSupport
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
    Public ExternalRef As New GBasic.GBString

    Public Shared Function FindByExternalRef(ByVal ExternalRef As Object) As GBasic.GGenericCollection(Of GSupport)
        ' A reference shared by several supports returns them all, keyed "1", "2", ...
        Return GGData.Rows(Of GSupport)("SELECT * FROM Support WHERE ExternalRef=@p0", GGData.Text(ExternalRef))
    End Function

    Public Function AddNew(ByRef IsNew As Boolean) As Boolean
        IsNew = True
        ' IsNew is set True before saving, so it holds even when Save fails.
        Return GGData.DataBase.Save("Support", Me, True)
    End Function
End Class
