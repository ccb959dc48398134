''' <summary>The members of GPeriodType that the catalogue importer (004) sets: its calendar, label, external reference, add.</summary>
Partial Public Class GPeriodType
    Public CompanyCode As New GBasic.GBString
    Public Calendar_Code As New GBasic.GBString
    Public Calendar_Type As GDeclaration.ECalendarType
    Public ExternalRef As New GBasic.GBString
    Public Label As New GBasic.GBString

    Public Function AddNew(ByRef IsNew As Boolean) As Boolean
        IsNew = True
        Return GGData.DataBase.Save("PeriodType", Me, True)
    End Function
End Class
