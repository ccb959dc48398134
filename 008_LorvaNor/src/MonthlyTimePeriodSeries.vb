' Monthly repetition of the series base. Start and end days are strings in xsd:gDay form, such as
' ---05 for the fifth day of each month.
#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class MonthlyTimePeriodSeries
    Inherits TimePeriodSeriesBase

    ''' <remarks/>
    <XmlElement(DataType:="gDay")>
    Public Property StartDay As String

    ''' <remarks/>
    <XmlElement(DataType:="gDay")>
    Public Property EndDay As String
End Class
