' Yearly repetition of the series base. Start and end are given as xsd:gMonthDay strings, such as
' --03-15 for 15 March.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class YearlyTimePeriodSeries
    Inherits TimePeriodSeriesBase

    ''' <remarks/>
    <XmlElement(DataType:="gMonthDay")>
    Public Property StartMonthAndDay As String

    ''' <remarks/>
    <XmlElement(DataType:="gMonthDay")>
    Public Property EndMonthAndDay As String
End Class
