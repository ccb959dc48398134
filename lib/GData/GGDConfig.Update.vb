''' <summary>The members of GGDConfig that the catalogue importer (004) uses: update (the main currency).</summary>
Partial Public Class GGDConfig
    Public Function Update(ByVal InTransaction As Boolean) As Boolean
        Return GGData.DataBase.Execute("UPDATE Config SET MainCurrency_Code=@p0", MainCurrency_Code.Value)
    End Function
End Class
