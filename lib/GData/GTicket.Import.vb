''' <summary>The members of GTicket that the catalogue importer (004) uses: add, labels per language.</summary>
Partial Public Class GTicket
    Public MaxUnit As Integer

    Public Function AddNew(ByRef IsNew As Boolean) As Boolean
        IsNew = True
        ' IsNew is set True before the save, whatever its result.
        Return GGData.DataBase.Save("Ticket", Me, True)
    End Function

    Public Function DeleteLocalizedLabel(ByVal Language As GDeclaration.EListLanguage, ByVal InTransaction As Boolean) As Boolean
        ' Labels are keyed by ticket company and code, so tickets differing only in MinUnit share
        ' them.
        Return GLocalizedLabel.Delete("Ticket", CompanyCode.Value, Code.Value, Language)
    End Function

    Public Function DeleteLocalizedLabels(ByVal InTransaction As Boolean) As Boolean
        ' Nothing removes the ticket's labels in every language.
        Return GLocalizedLabel.Delete("Ticket", CompanyCode.Value, Code.Value, Nothing)
    End Function

    Public Function AddNewLocalizedLabel(ByVal Label As GLabelView, ByVal InTransaction As Boolean) As Boolean
        ' Inserts without checking for an existing label in that language.
        Return GLocalizedLabel.AddNew("Ticket", CompanyCode.Value, Code.Value, Label)
    End Function
End Class
