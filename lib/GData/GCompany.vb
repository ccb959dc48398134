''' <summary>A row of the main data base's GCompany table.</summary>
Public Class GCompany
    Public Code As New GBasic.GBString
    Public Name As New GBasic.GBString
End Class
