''' <summary>A row of the main data base's GInfoListItem table.</summary>
Partial Public Class GInfoListItem
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
End Class
