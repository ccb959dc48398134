Imports System.Globalization

''' <summary>
''' A date and time read from or written to a data base. The null date is Date.MinValue
''' (Nothing): it is written as NULL and a NULL column reads back as it.
''' </summary>
Partial Public Class GBDate
    Public Value As Date

    Public Sub New()
    End Sub

    Public Sub New(ByVal Value As Date)
        Me.Value = Value
    End Sub

    ''' <summary>The format of DateFormatString.</summary>
    Public Shared ReadOnly Property StringFormatOfDate() As String
        Get
            Return "dd/MM/yyyy"
        End Get
    End Property

    Public Function DateIsNull() As Boolean
        Return Value = Date.MinValue
    End Function

    Public Function DateTimeIsNull() As Boolean
        Return Value = Date.MinValue
    End Function

    Public Sub SetDateNull()
        Value = Date.MinValue
    End Sub

    Public Sub SetDateTimeNull()
        Value = Date.MinValue
    End Sub

    Public Function IsSupTo(ByVal Other As GBDate) As Boolean
        Return Value > Other.Value
    End Function

    Public Function StartOfDay() As Date
        Return Value.Date
    End Function

    Public Function EndOfDay() As Date
        Return Value.Date.AddDays(1).AddSeconds(-1)
    End Function

    Public Function StartOfMonth() As GBDate
        Return New GBDate(New Date(Value.Year, Value.Month, 1))
    End Function

    Public Function EndOfMonth() As GBDate
        Return New GBDate(New Date(Value.Year, Value.Month, 1).AddMonths(1).AddSeconds(-1))
    End Function

    ''' <summary>The day of ADate shifted by the time of day of Time.</summary>
    Public Shared Function AddTime(ByVal ADate As Date, ByVal Time As Date) As Date
        Return ADate.Add(Time.TimeOfDay)
    End Function

    ''' <summary>Reads an ISO 8601 date and time (e.g. 2024-01-31T10:00:00+01:00) as local time.</summary>
    Public Function ConvertFromISO8601DateTime(ByVal Text As String) As Boolean
        Dim d As DateTimeOffset
        If Text Is Nothing OrElse Not DateTimeOffset.TryParse(Text, CultureInfo.InvariantCulture, DateTimeStyles.AssumeLocal, d) Then Return False
        Value = d.LocalDateTime
        Return True
    End Function

    Public Function DateFormatString() As String
        Return Value.ToString(StringFormatOfDate, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>The date as yyyyMMdd, which sorts as the dates do.</summary>
    Public Function DateFormatStringRevDB() As String
        Return Value.ToString("yyyyMMdd", CultureInfo.InvariantCulture)
    End Function

    Public Overrides Function ToString() As String
        Return Value.ToString()
    End Function

    ''' <summary>The SQL literal of Value with its time: #MM/dd/yyyy HH:mm:ss# on Access, else 'yyyy-MM-dd HH:mm:ss'; NULL for the null date.</summary>
    Public Function DateTimeVBtoSQL(ByVal BaseType As EDBDriverType) As String
        Return DateTimeVBtoSQL(BaseType, Value)
    End Function

    Public Shared Function DateTimeVBtoSQL(ByVal BaseType As EDBDriverType, ByVal Value As Date) As String
        If Value = Date.MinValue Then Return "NULL"
        If BaseType = EDBDriverType.gAccess Then Return Value.ToString("\#MM\/dd\/yyyy HH:mm:ss\#", CultureInfo.InvariantCulture)
        Return Value.ToString("\'yyyy-MM-dd HH:mm:ss\'", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>As DateTimeVBtoSQL, for the day of Value at midnight.</summary>
    Public Function DateVBtoSQL(ByVal BaseType As EDBDriverType) As String
        If Value = Date.MinValue Then Return "NULL"
        Return DateTimeVBtoSQL(BaseType, Value.Date)
    End Function

    Public Sub SQLToVB(ByVal Column As Object)
        If Column Is Nothing OrElse IsDBNull(Column) Then
            Value = Date.MinValue
        ElseIf TypeOf Column Is Date Then
            Value = CDate(Column)
        Else
            Value = Date.Parse(CStr(Column), CultureInfo.InvariantCulture)
        End If
    End Sub
End Class
