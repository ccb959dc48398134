#Region "Using directives"

Imports System.Xml.Serialization

#End Region

<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IncludeInSchema:=True)>
Public Class TicketItem
    ''' <summary>
    ''' Id is what CancelTicketItems takes as TicketItemId. PermissionSerialNumber is the key for
    ''' GetPermission and the permission calls.
    ''' </summary>
    Public Property Id As String
    <XmlArrayItem(IsNullable:=False, [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>
    Public Property Identifications As Identification()
    Public Property PermissionSerialNumber As String
    <XmlArrayItem(IsNullable:=False, [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>
    Public Property Attributes As Attribute()
End Class
