''' <summary>The members of GPriceGroup that the catalogue importer (004) uses: add, labels per language.</summary>
Partial Public Class GPriceGroup
    Public Function Find(ByRef CompanyCode As GBasic.GBString, ByRef Code As GBasic.GBString) As Boolean
        Dim found = GGData.DataBase.Query("SELECT * FROM PriceGroup WHERE CompanyCode=@p0 AND Code=@p1", CompanyCode.Value, Code.Value)
        If found.Count = 0 Then Return False
        GDDataBase.Fill(found(0), Me)
        Return True
    End Function

    Public Function AddNew(ByRef IsNew As Boolean) As Boolean
        IsNew = True
        Return GGData.DataBase.Save("PriceGroup", Me, True)
    End Function

    Public Function DeleteLocalizedLabel(ByVal Language As GDeclaration.EListLanguage, ByVal InTransaction As Boolean) As Boolean
        Return GLocalizedLabel.Delete("PriceGroup", CompanyCode.Value, Code.Value, Language)
    End Function

    Public Function DeleteLocalizedLabels(ByVal InTransaction As Boolean) As Boolean
        Return GLocalizedLabel.Delete("PriceGroup", CompanyCode.Value, Code.Value, Nothing)
    End Function

    Public Function AddNewLocalizedLabel(ByVal Label As GLabelView, ByVal InTransaction As Boolean) As Boolean
        Return GLocalizedLabel.AddNew("PriceGroup", CompanyCode.Value, Code.Value, Label)
    End Function
End Class
