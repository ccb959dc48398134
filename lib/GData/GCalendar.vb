''' <summary>
''' A calendar: the period type of each day range.
''' </summary>
Public Class GCalendar
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Type As Integer

    ''' <summary>
    ''' The period type of the calendar's period holding ADate.
    ''' </summary>
    Public Function FindPeriodType(ByVal ADate As GBasic.GBDate, ByRef PeriodType As GPeriodType) As Boolean
        Dim Rows = GGData.DataBase.Query("SELECT PeriodType_Code AS Code FROM CalendarPeriod WHERE Calendar_CompanyCode=@p0 AND Calendar_Code=@p1 AND StartDate<=@p2 AND EndDate>=@p2", CompanyCode.Value, Code.Value, ADate.Value.Date)
        If Rows.Count = 0 Then Return False
        GDDataBase.Fill(Rows(0), PeriodType)
        Return True
    End Function
End Class
