#Region "Using directives"

Imports System.Xml.Serialization

#End Region

''' <summary>
''' A series that recurs every n-th day between ValidFrom and ValidTo.
''' </summary>
<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class DailyTimePeriodSeries
    Inherits TimePeriodSeriesBase
    <XmlElement(DataType:="nonNegativeInteger")>
    Public Property EveryNthDay As String
End Class
