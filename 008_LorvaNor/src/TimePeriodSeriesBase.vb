' Abstract base for recurring time periods. It adds an optional validity date window and a start
' and end time of day to TimePeriod, and the four XmlInclude subclasses define the recurrence
' pattern.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

''' <summary>
''' ValidFrom and ValidTo use xsd:date, so only the date part is written, and they appear only while
''' their Specified flags are true. StartTime and EndTime use xsd:time, carry only the time of day,
''' and have no flag.
''' </summary>
<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
<System.Xml.Serialization.XmlInclude(GetType(DailyTimePeriodSeries))>
<System.Xml.Serialization.XmlInclude(GetType(MonthlyTimePeriodSeries))>
<System.Xml.Serialization.XmlInclude(GetType(YearlyTimePeriodSeries))>
<System.Xml.Serialization.XmlInclude(GetType(WeekdayTimePeriodSeries))>
Public MustInherit Class TimePeriodSeriesBase
    Inherits TimePeriod

    ''' <remarks/>
    <XmlElement(DataType:="date")>
    Public Property ValidFrom As DateTime

    ''' <remarks/>
    <XmlIgnore()>
    Public Property ValidFromSpecified As Boolean

    ''' <remarks/>
    <XmlElement(DataType:="date")>
    Public Property ValidTo As DateTime

    ''' <remarks/>
    <XmlIgnore()>
    Public Property ValidToSpecified As Boolean

    ''' <remarks/>
    <XmlElement(DataType:="time")>
    Public Property StartTime As DateTime

    ''' <remarks/>
    <XmlElement(DataType:="time")>
    Public Property EndTime As DateTime
End Class
