#Region "Using directives"

Imports System.Xml.Serialization

#End Region

''' <summary>
''' An access permission of the contractor's system with its validity, state, identifications, choices
''' (Attributes) and history.
''' </summary>
<Serializable>
<XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission", IncludeInSchema:=True)>
Public Class Permission
    Public Property SerialNumber As String
    Public Property ProductId As String
    Public Property OrderId As String
    Public Property TicketItemId As String
    <XmlArrayItem(IsNullable:=False, [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>
    Public Property Identifications As Identification()
    ''' <summary>
    ''' Both validity dates are always sent. In the tests the start equals the booked ValidFrom, and
    ''' UpdatePermissions moves the end.
    ''' </summary>
    Public Property ValidityStartDate As DateTime
    Public Property ValidityEndDate As DateTime
    Public Property Blocked As Boolean
    Public Property BlockingReason As BlockingReasonEnum
    ''' <summary>
    ''' BlockingReason counts only when BlockingReasonSpecified is True. A permission blocked
    ''' without a reason reads back Blocked with the flag False.
    ''' </summary>
    <XmlIgnore()>
    Public Property BlockingReasonSpecified As Boolean
    Public Property Cancelled As Boolean
    Public Property SuspendInfo As SuspendInfo
    ''' <summary>
    ''' ExpiryDate is optional in the same way and counts only when ExpiryDateSpecified is True.
    ''' </summary>
    Public Property ExpiryDate As DateTime
    <XmlIgnore()>
    Public Property ExpiryDateSpecified As Boolean
    Public Property DisplayText As String
    <XmlArrayItem(IsNullable:=False, [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>
    Public Property Attributes As Attribute()
    ''' <summary>
    ''' Holds HistoryEntry subtypes. After a gate pass, the tests read an AccessHistoryEntry at
    ''' index 1.
    ''' </summary>
    <XmlArrayItem(IsNullable:=False)>
    Public Property HistoryEntries As HistoryEntry()
End Class
