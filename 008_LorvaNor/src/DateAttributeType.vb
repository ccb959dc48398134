#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IncludeInSchema:=True)>
Public Class DateAttributeType
    Inherits AttributeType
    ''' <summary>
    ''' Both bounds are sent as xs:date, so only the day is kept. Each bound is sent only when its
    ''' Specified flag is True, so the range can be open at either end.
    ''' </summary>
    <XmlElement(DataType:="date")>
    Public Property MinIncluded As DateTime
    <XmlIgnore()>
    Public Property MinIncludedSpecified As Boolean
    <XmlElement(DataType:="date")>
    Public Property MaxIncluded As DateTime
    <XmlIgnore()>
    Public Property MaxIncludedSpecified As Boolean
End Class
