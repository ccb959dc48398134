''' <summary>The members of GPeriod that the catalogue importer (004) uses: its calendar and add.</summary>
Partial Public Class GPeriod
    Public CompanyCode As New GBasic.GBString
    Public Calendar_Code As New GBasic.GBString
    Public Calendar_Type As GDeclaration.ECalendarType

    Public Function AddNew(ByRef IsNew As Boolean) As Boolean
        IsNew = True
        Return GGData.DataBase.Save("Period", Me, True)
    End Function
End Class
