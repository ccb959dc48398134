''' <summary>
''' The kind of a calendar period (high season, low season, ...).
''' </summary>
Public Class GPeriodType
    Public Code As New GBasic.GBString
End Class
