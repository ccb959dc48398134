''' <summary>A tax (of the access-control catalogue by its external reference) and its rate.</summary>
Public Class GTax
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
    Public ExternalRef As New GBasic.GBString
    Public Rate As New GBasic.GBDouble

    Public Shared Function FindByExternalRef(ByVal ExternalRef As Object) As GBasic.GGenericCollection(Of GTax)
        ' Returns every tax sharing the reference, keyed "1", "2", ..., empty when none.
        Return GGData.Rows(Of GTax)("SELECT * FROM Tax WHERE ExternalRef=@p0", GGData.Text(ExternalRef))
    End Function

    Public Function AddNew(ByRef IsNew As Boolean) As Boolean
        IsNew = True
        ' IsNew is set True before the save, whatever it returns.
        Return GGData.DataBase.Save("Tax", Me, True)
    End Function
End Class
