''' <summary>A row of the main data base's GUnit table.</summary>
Public Class GUnit
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
End Class
