#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IncludeInSchema:=True)>
Public Class ConsumptionIdentifier
    ''' <summary>
    ''' One entry per permission to check; the answer has a ConsumptionItem for each entry.
    ''' </summary>
    Public Property PermissionSerialNumber As String
End Class
