#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IncludeInSchema:=True)>
Public Class ConsumptionItem
    Public Property PermissionSerialNumber As String
    Public Property Consumed As Boolean
    Public Property FirstUsage As DateTime
    ''' <summary>
    ''' FirstUsage counts only when FirstUsageSpecified is True. For an unknown serial,
    ''' ErrorInformation is set instead, as UnknownPermission in the tests.
    ''' </summary>
    <XmlIgnore()>
    Public Property FirstUsageSpecified As Boolean
    Public Property ErrorInformation As ErrorInformation
End Class
