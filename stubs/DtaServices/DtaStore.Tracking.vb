' The memory of the DTA stand-in (see DtaStore.vb), for the cancel, block, reservation, notification, ride and contact
' calls: the carriers blocked, the reserved orders taken, the notifications sent, each permission's history and the
' contacts registered.
Imports DALTALIN

Partial Public Class DtaStore
    Partial Public Class SoldPermission
        Public Blocked As Boolean
        ''' <summary>The gate passages (AccessTransaction) of the permission, oldest first.</summary>
        Public ReadOnly History As New List(Of PermissionService.PermissionHistoryEntry)

        ''' <summary>Whether the permission is the contractor's. A reserved ticket's permission has none (the web shop's
        ''' reservation names no contractor): it is any contractor's.</summary>
        Public Function IsOf(ByVal ContractorId As String) As Boolean
            Return Me.ContractorId Is Nothing OrElse Me.ContractorId = ContractorId
        End Function
    End Class

    ''' <summary>The carrier keys (see CarrierOf) that BlockIdentification blocked.</summary>
    Public Shared ReadOnly BlockedCarriers As New HashSet(Of String)
    ''' <summary>The orders CreateReservedOrder took; committed ones stay, with no item reserved.</summary>
    Public Shared ReadOnly ReservedOrders As New List(Of SalesService.Order)
    Public Shared ReadOnly Notifications As New List(Of SalesMessageService.Notification)
    ''' <summary>The contacts the web shop registered, by id, and their photos (Nothing: none).</summary>
    Public Shared ReadOnly Contacts As New Dictionary(Of String, ContactService.Contact)
    Public Shared ReadOnly ContactPhotos As New Dictionary(Of String, Byte())

    ''' <summary>A notification of the sales message service about what was just done, valid from now.</summary>
    Public Shared Sub Notify(ByVal Name As String, ByVal Text As String)
        Notifications.Add(New SalesMessageService.Notification With {.Id = "N" & (Notifications.Count + 1), .Name = Name, .ValidFrom = Date.Now, .ValidTo = Date.Now.AddDays(1),
            .Description = {New SalesMessageService.LocalizedText With {.LanguageCode = "en", .Text = Text}}})
    End Sub

    ''' <summary>Whether an order still holds a reserved item.</summary>
    Public Shared Function IsReserved(ByVal Order As SalesService.Order) As Boolean
        Return Order.OrderItems IsNot Nothing AndAlso Order.OrderItems.Any(Function(i) i.SalesStatusSpecified AndAlso i.SalesStatus = SalesService.SalesStatusEnum.Reserved)
    End Function
End Class
