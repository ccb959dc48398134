''' <summary>A calendar period: its dates and its period type.</summary>
Public Class GPeriod
    Public StartDate As New GBasic.GBDate
    Public EndDate As New GBasic.GBDate
    Public PeriodType_Code As New GBasic.GBString
End Class
