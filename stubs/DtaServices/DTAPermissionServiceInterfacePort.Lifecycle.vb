' Stand-in for the DTA permission web service (see DTAPermissionServiceInterfacePort.vb): producing the tickets of a
' reservation, blocking and unblocking permissions, recycling a card (its permissions are revoked), the history of a
' permission, and PassGate, the stand-in of the turnstiles that write that history (DtaGate is its client). All kept
' in DtaStore.
Imports DALTALIN.PermissionService

Partial Public Class DTAPermissionServiceInterfacePort
    <WebMethod(), SoapDocumentMethod(Ws & "blockPermissionIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function BlockPermission(<XmlElement([Namespace]:=Msgs)> ByVal BlockPermissionRequest As BlockPermissionRequest) As <XmlElement("BlockPermissionResponse", [Namespace]:=Msgs)> BlockPermissionResponse
        Return New BlockPermissionResponse With {.Blocked = SetBlocked(CStr(BlockPermissionRequest.Item), True)}
    End Function

    <WebMethod(), SoapDocumentMethod(Ws & "unblockPermissionIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function UnblockPermission(<XmlElement([Namespace]:=Msgs)> ByVal UnblockPermissionRequest As UnblockPermissionRequest) As <XmlElement("UnblockPermissionResponse", [Namespace]:=Msgs)> UnblockPermissionResponse
        Return New UnblockPermissionResponse With {.Unblocked = SetBlocked(UnblockPermissionRequest.Item, False)}
    End Function

    ''' <summary>Blocks or unblocks a permission (by id or serial number) and its ticket item; False when unknown.</summary>
    Private Shared Function SetBlocked(ByVal IdOrSerialNumber As String, ByVal Blocked As Boolean) As Boolean
        SyncLock DtaStore.Lock
            Dim p As DtaStore.SoldPermission = DtaStore.Find(IdOrSerialNumber)
            If p Is Nothing OrElse p.Revoked Then Return False
            p.Blocked = Blocked
            For Each ti As DALTALIN.SalesService.TicketItem In CType(p.Order.OrderItems(0), DALTALIN.SalesService.TicketOrderItem).TicketItems
                ti.PermissionStatus = If(Blocked, DALTALIN.SalesService.PermissionStatusEnum.Blocked, DALTALIN.SalesService.PermissionStatusEnum.NONE)
            Next
            DtaStore.Notify(If(Blocked, "Block", "Unblock"), "Permission " & p.SerialNumber & If(Blocked, " blocked", " unblocked"))
            Return True
        End SyncLock
    End Function

    ''' <summary>Produces a ticket item of a reservation on the carrier sent: its permission is sold as CreatePermission
    ''' sells one, for the item's product, consumer and price category from its start day (today when none), of no
    ''' contractor (see DtaStore.SoldPermission.IsOf) and under the reservation's confirmation number; the reserved
    ''' ticket item gets the permission and the carrier.</summary>
    <WebMethod(), SoapDocumentMethod(Ws & "createPermissionForReservedTicketIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function CreatePermissionForReservedTicket(<XmlElement([Namespace]:=Msgs)> ByVal CreatePermissionForReservedTicketRequest As CreatePermissionForReservedTicketRequest) As <XmlElement("CreatePermissionForReservedTicketResponse", [Namespace]:=Msgs)> CreatePermissionForReservedTicketResponse
        Dim r As CreatePermissionForReservedTicketRequest = CreatePermissionForReservedTicketRequest
        SyncLock DtaStore.Lock
            For Each item As DALTALIN.SalesService.TicketOrderItem In DtaStore.ReservedOrders.Where(AddressOf DtaStore.IsReserved).SelectMany(Function(o) o.OrderItems).OfType(Of DALTALIN.SalesService.TicketOrderItem)()
                Dim ticket As DALTALIN.SalesService.TicketItem = item.TicketItems.FirstOrDefault(Function(t) t.Id = r.TicketItemId)
                If ticket Is Nothing Then Continue For
                Dim sold As CreatePermissionResponse = CreatePermission(New CreatePermissionRequest With {.ProductId = item.ProductId, .ConsumerCategoryId = item.ConsumerCategoryId,
                    .PriceCategoryId = item.PriceCategoryId, .DepotFlag = item.IsDepotTicket, .DataCarrier = r.DataCarrier, .PermissionStartDate = If(item.ValidFromSpecified, item.ValidFrom, Date.Today)})
                ticket.PermissionId = sold.Permission.Id
                ticket.PermissionSerialNumber = sold.Permission.SerialNumber
                Dim order As DALTALIN.SalesService.Order = DtaStore.Find(sold.Permission.Id).Order
                ticket.Identifications = CType(order.OrderItems(0), DALTALIN.SalesService.TicketOrderItem).TicketItems(0).Identifications
                order.ConfirmationNumber = DtaStore.ReservedOrders.First(Function(o) o.OrderItems.Contains(item)).ConfirmationNumber
                Return New CreatePermissionForReservedTicketResponse With {.Permission = sold.Permission, .DataCarrier = sold.DataCarrier}
            Next
        End SyncLock
        Throw New SoapException("TicketItemNotFoundException " & r.TicketItemId, SoapException.ClientFaultCode)
    End Function

    ''' <summary>The card comes back to be sold again: the contractor's permissions on it are revoked.</summary>
    <WebMethod(), SoapDocumentMethod(Ws & "getRecycleIdentificationIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function RecycleIdentification(<XmlElement([Namespace]:=Msgs)> ByVal RecycleIdentificationRequest As RecycleIdentificationRequest) As <XmlElement("RecycleIdentificationResponse", [Namespace]:=Msgs)> RecycleIdentificationResponse
        Dim carrier As String = DtaStore.CarrierOf(RecycleIdentificationRequest.Identification)
        SyncLock DtaStore.Lock
            For Each p As DtaStore.SoldPermission In DtaStore.Permissions.Where(Function(x) x.Carrier = carrier AndAlso x.IsOf(RecycleIdentificationRequest.ContractorId))
                p.Revoked = True
            Next
        End SyncLock
        Return New RecycleIdentificationResponse()
    End Function

    <WebMethod(), SoapDocumentMethod(Ws & "getPermissionHistoryIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetPermissionHistory(<XmlElement([Namespace]:=Msgs)> ByVal GetPermissionHistoryRequest As GetPermissionHistoryRequest) As <XmlElement("GetPermissionHistoryResponse", [Namespace]:=Msgs)> GetPermissionHistoryResponse
        SyncLock DtaStore.Lock
            Dim p As DtaStore.SoldPermission = DtaStore.Find(GetPermissionHistoryRequest.SerialNumber)
            If p Is Nothing OrElse Not p.IsOf(GetPermissionHistoryRequest.ContractorId) Then Return New GetPermissionHistoryResponse()
            Return New GetPermissionHistoryResponse With {.PermissionHistory = p.History.ToArray()}
        End SyncLock
    End Function

    ''' <summary>The turnstile of an area: a passage with the permission, granted when it is valid, not blocked and its
    ''' carrier not blocked, is written in the permission's history; answers the access given.</summary>
    <WebMethod()>
    Public Function PassGate(ByVal SerialNumber As String, ByVal Area As String) As AccessInfoEnum
        SyncLock DtaStore.Lock
            Dim p As DtaStore.SoldPermission = DtaStore.Find(SerialNumber)
            If p Is Nothing Then Return AccessInfoEnum.DENIED
            Dim info As AccessInfoEnum = If(p.Blocked OrElse DtaStore.BlockedCarriers.Contains(p.Carrier), AccessInfoEnum.BLOCKED,
                If(p.Revoked OrElse Date.Now > p.ValidTo, AccessInfoEnum.DENIED, AccessInfoEnum.GRANTED))
            p.History.Add(New AccessTransaction With {.HistoryEntryId = "H" & (p.History.Count + 1), .SerialNumber = p.SerialNumber, .Timestamp = Date.UtcNow,
                .AccessInfo = info, .AccessInfoSpecified = True, .EnteredAreaName = {New LocalizedText With {.LanguageCode = LanguageCodeEnum.en, .Text = Area}}})
            Return info
        End SyncLock
    End Function
End Class
