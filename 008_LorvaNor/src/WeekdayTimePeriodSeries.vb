' Series that repeats on chosen weekdays, written as a Weekdays wrapper that holds one Weekday
' element per DayOfWeekEnum value.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class WeekdayTimePeriodSeries
    Inherits TimePeriodSeriesBase

    ''' <remarks/>
    <XmlArrayItem("Weekday", IsNullable:=False)>
    Public Property Weekdays As DayOfWeekEnum()
End Class
