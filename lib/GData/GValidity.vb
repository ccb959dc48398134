''' <summary>A row of the main data base's GValidity table.</summary>
Public Class GValidity
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
End Class
