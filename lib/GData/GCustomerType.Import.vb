''' <summary>The members of GCustomerType that the catalogue importer (004) uses: add, labels per language.</summary>
Partial Public Class GCustomerType
    ''' <summary>
    ''' Marks IsNew True before the insert, so it reads True even when Save fails. Save writes the
    ''' public fields that are columns of CustomerType and returns False on an error or when no row
    ''' is written.
    ''' </summary>
    Public Function AddNew(ByRef IsNew As Boolean) As Boolean
        IsNew = True
        Return GGData.DataBase.Save("CustomerType", Me, True)
    End Function

    Public Function DeleteLocalizedLabel(ByVal Language As GDeclaration.EListLanguage, ByVal InTransaction As Boolean) As Boolean
        Return GLocalizedLabel.Delete("CustomerType", CompanyCode.Value, Code.Value, Language)
    End Function

    Public Function DeleteLocalizedLabels(ByVal InTransaction As Boolean) As Boolean
        Return GLocalizedLabel.Delete("CustomerType", CompanyCode.Value, Code.Value, Nothing)
    End Function

    ''' <summary>
    ''' Keys the label by this type's CompanyCode and Code, so both must be set before the call.
    ''' </summary>
    Public Function AddNewLocalizedLabel(ByVal Label As GLabelView, ByVal InTransaction As Boolean) As Boolean
        Return GLocalizedLabel.AddNew("CustomerType", CompanyCode.Value, Code.Value, Label)
    End Function
End Class
