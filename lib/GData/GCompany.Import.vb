''' <summary>The member of GCompany that the catalogue importer (004) uses: update.</summary>
Partial Public Class GCompany
    Public Function Update(ByRef InTransaction As Boolean) As Boolean
        Return GGData.DataBase.Save("Company", Me, False, "Code")
    End Function

    Public Function AddNew(ByRef IsNew As Boolean) As Boolean
        IsNew = True
        Return GGData.DataBase.Save("Company", Me, True)
    End Function
End Class
