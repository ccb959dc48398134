''' <summary>The members of GProductType that the catalogue importer (004) uses: find by external reference, add, labels per language.</summary>
Partial Public Class GProductType
    ''' <summary>
    ''' GGData.Text accepts a GBString or a plain value; matches come keyed "1", "2", ... in query
    ''' order, none when DataBase is unset.
    ''' </summary>
    Public Shared Function FindByExternalRef(ByVal ExternalRef As Object) As GBasic.GGenericCollection(Of GProductType)
        Return GGData.Rows(Of GProductType)("SELECT * FROM ProductType WHERE ExternalRef=@p0", GGData.Text(ExternalRef))
    End Function

    Public Function AddNew(ByRef IsNew As Boolean) As Boolean
        IsNew = True
        ' IsNew is set True before the save, whatever its result.
        Return GGData.DataBase.Save("ProductType", Me, True)
    End Function

    Public Function DeleteLocalizedLabel(ByVal Language As GDeclaration.EListLanguage, ByVal InTransaction As Boolean) As Boolean
        ' Removes this product type's label in Language only.
        Return GLocalizedLabel.Delete("ProductType", CompanyCode.Value, Code.Value, Language)
    End Function

    Public Function DeleteLocalizedLabels(ByVal InTransaction As Boolean) As Boolean
        ' Nothing removes the labels in all languages.
        Return GLocalizedLabel.Delete("ProductType", CompanyCode.Value, Code.Value, Nothing)
    End Function

    Public Function AddNewLocalizedLabel(ByVal Label As GLabelView, ByVal InTransaction As Boolean) As Boolean
        ' Inserts without checking for an existing label in that language.
        Return GLocalizedLabel.AddNew("ProductType", CompanyCode.Value, Code.Value, Label)
    End Function
End Class
