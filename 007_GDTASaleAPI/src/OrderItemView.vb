''' <summary>One sold order line: the permission to put on the carrier, with its DTA properties and attributes.</summary>
Public Class OrderItemView
    Public Property DatacarrierId As DataCarrierIdView
    Public Property G7PermissionId As New G7PermissionIdView
    Public Property DepositTicket As Boolean
    Public Property ValidityStartDate As Date
    Public Property DTAProperties As New StringPropertyViewCollection
    Public Property Attributes As New StringPropertyViewCollection
    Public Property G7B2BCustomerId As String
    Public Property Photo As Byte()
End Class
