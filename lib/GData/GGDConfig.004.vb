''' <summary>The members of GGDConfig that the catalogue importer (004) uses: the main currency, update.</summary>
Partial Public Class GGDConfig
    Public MainCurrency_Code As New GBasic.GBString

    Public Function Update(ByVal InTransaction As Boolean) As Boolean
        Return GGData.DataBase.Execute("UPDATE Config SET MainCurrency_Code=@p0", MainCurrency_Code.Value)
    End Function
End Class
