''' <summary>A row of the main data base's GCashDesk table.</summary>
Partial Public Class GCashDesk
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
End Class
