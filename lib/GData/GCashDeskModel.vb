''' <summary>A row of the main data base's GCashDeskModel table.</summary>
Public Class GCashDeskModel
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
End Class
