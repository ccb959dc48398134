' Stand-in for the DTA sales web service (see DTASalesServiceInterfacePort.vb): cancelling ticket items,
' blocking carriers and validating them before a sale, and the reserved orders a web shop takes
' (CreateReservedOrder) that the cash desk finds, updates and commits. All kept in DtaStore.
Imports DALTALIN.SalesService

Partial Public Class DTASalesServiceInterfacePort
    Private Const Ws As String = "http://www.torvozo.com/dta/saleschannel/v16/salesws:"

    ''' <summary>Cancels the ticket items named: their permissions are revoked.</summary>
    <WebMethod(), SoapDocumentMethod(Ws & "cancelTicketOrderItemsIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function CancelTicketOrderItems(<XmlElement([Namespace]:=Msgs)> ByVal CancelTicketOrderItemsRequest As CancelTicketOrderItemsRequest) As <XmlElement("CancelTicketOrderItemsResponse", [Namespace]:=Msgs)> CancelTicketOrderItemsResponse
        Dim r As CancelTicketOrderItemsRequest = CancelTicketOrderItemsRequest
        SyncLock DtaStore.Lock
            Dim n As Integer = 0
            For Each p As DtaStore.SoldPermission In DtaStore.Permissions.Where(Function(x) x.Order.Id = r.OrderId)
                For Each ti As TicketItem In CType(p.Order.OrderItems(0), TicketOrderItem).TicketItems.Where(Function(t) r.TicketItemIdList.Contains(t.Id))
                    ti.SalesStatus = SalesStatusEnum.Canceled
                    p.Revoked = True
                    n += 1
                Next
            Next
            If n = 0 Then Throw New SoapException("TicketItemNotFoundException " & r.OrderId, SoapException.ClientFaultCode)
            DtaStore.Notify("Cancel", "Order " & r.OrderId & ": " & n & " ticket(s) cancelled")
        End SyncLock
        Return New CancelTicketOrderItemsResponse With {.CancelationOrderId = "C" & r.OrderId}
    End Function

    <WebMethod(), SoapDocumentMethod(Ws & "blockIdentificationIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function BlockIdentification(<XmlElement([Namespace]:=Msgs)> ByVal BlockIdentificationRequest As BlockIdentificationRequest) As <XmlElement("BlockIdentificationResponse", [Namespace]:=Msgs)> BlockIdentificationResponse
        Dim carrier As String = DtaStore.CarrierOf(BlockIdentificationRequest.Identification)
        SyncLock DtaStore.Lock
            DtaStore.BlockedCarriers.Add(carrier)
            DtaStore.Notify("Block", "Data carrier " & carrier & " blocked")
        End SyncLock
        Return New BlockIdentificationResponse With {.Blocked = True}
    End Function

    <WebMethod(), SoapDocumentMethod(Ws & "unblockIdentificationIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function UnblockIdentification(<XmlElement([Namespace]:=Msgs)> ByVal UnblockIdentificationRequest As UnblockIdentificationRequest) As <XmlElement("UnblockIdentificationResponse", [Namespace]:=Msgs)> UnblockIdentificationResponse
        Dim carrier As String = DtaStore.CarrierOf(UnblockIdentificationRequest.Identification)
        SyncLock DtaStore.Lock
            If DtaStore.BlockedCarriers.Remove(carrier) Then DtaStore.Notify("Unblock", "Data carrier " & carrier & " unblocked")
        End SyncLock
        Return New UnblockIdentificationResponse With {.Unblocked = True}
    End Function

    ''' <summary>A blocked carrier is refused; any other may be sold on.</summary>
    <WebMethod(), SoapDocumentMethod(Ws & "validateIdentificationIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function ValidateIdentification(<XmlElement([Namespace]:=Msgs)> ByVal ValidateIdentificationRequest As ValidateIdentificationRequest) As <XmlElement("ValidateIdentificationResponse", [Namespace]:=Msgs)> ValidateIdentificationResponse
        Dim item As Object = ValidateIdentificationRequest.Item
        If TypeOf item Is DataCarrier Then item = CType(item, DataCarrier).Identification
        SyncLock DtaStore.Lock
            Return New ValidateIdentificationResponse With {.ValidationResult = If(DtaStore.BlockedCarriers.Contains(DtaStore.CarrierOf(item)), IdentificationValidationEnum.IdentificationBlocked, IdentificationValidationEnum.OK)}
        End SyncLock
    End Function

    ''' <summary>Takes a reservation: each reserved ticket order item gets its ticket items, the order its id,
    ''' confirmation number (XXXXX-YYYYY-ZZZZ) and, when not given, the total of its items.</summary>
    <WebMethod(), SoapDocumentMethod(Ws & "createReservedOrderIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function CreateReservedOrder(<XmlElement([Namespace]:=Msgs)> ByVal CreateReservedOrderRequest As CreateReservedOrderRequest) As <XmlElement("CreateReservedOrderResponse", [Namespace]:=Msgs)> CreateReservedOrderResponse
        Dim o As Order = CreateReservedOrderRequest.Order
        SyncLock DtaStore.Lock
            Dim n As Integer = DtaStore.ReservedOrders.Count + 1
            o.Id = "R" & n
            o.ConfirmationNumber = String.Format("{0:D5}-{1:D5}-{2:D4}", 10000 + n, (n * 7919) Mod 100000, Date.Now.Year)
            Dim total As Decimal = 0
            For Each item As OrderItem In o.OrderItems
                item.Id = o.Id & "-" & item.Id
                item.SalesStatus = SalesStatusEnum.Reserved : item.SalesStatusSpecified = True
                If item.UnitPrice IsNot Nothing Then total += item.UnitPrice.AmountGross * item.Quantity
                If TypeOf item Is TicketOrderItem AndAlso CType(item, TicketOrderItem).TicketItems Is Nothing Then
                    CType(item, TicketOrderItem).TicketItems = Enumerable.Range(1, CInt(item.Quantity)).Select(Function(i) New TicketItem With {.Id = item.Id & "-T" & i,
                        .SalesStatus = SalesStatusEnum.Reserved, .SalesStatusSpecified = True}).ToArray()
                End If
            Next
            If o.TotalPrice Is Nothing Then o.TotalPrice = New Price With {.AmountGross = total, .AmountGrossSpecified = True}
            DtaStore.ReservedOrders.Add(o)
        End SyncLock
        Return New CreateReservedOrderResponse With {.OrderId = o.Id, .ConfirmationNumber = o.ConfirmationNumber}
    End Function

    ''' <summary>The orders still reserved whose confirmation or voucher number is the one asked.</summary>
    <WebMethod(), SoapDocumentMethod(Ws & "getReservedOrdersIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetReservedOrders(<XmlElement([Namespace]:=Msgs)> ByVal GetReservedOrdersRequest As GetReservedOrdersRequest) As <XmlElement("GetReservedOrdersResponse", [Namespace]:=Msgs)> GetReservedOrdersResponse
        Dim c As OrderSearchCriteriaExt = GetReservedOrdersRequest.OrderSearchCriteria
        SyncLock DtaStore.Lock
            Dim found As Order() = DtaStore.ReservedOrders.Where(Function(o) DtaStore.IsReserved(o) AndAlso
                (String.IsNullOrEmpty(c.ConfirmationNumber) OrElse c.ConfirmationNumber = o.ConfirmationNumber) AndAlso
                (String.IsNullOrEmpty(c.VoucherNumber) OrElse c.VoucherNumber = o.VoucherNumber)).ToArray()
            Return New GetReservedOrdersResponse With {.OrderList = found, .PagingResult = New PagingResult With {.TotalRows = found.Length}}
        End SyncLock
    End Function

    <WebMethod(), SoapDocumentMethod(Ws & "getOrderIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetOrder(<XmlElement([Namespace]:=Msgs)> ByVal GetOrderRequest As GetOrderRequest) As <XmlElement("GetOrderResponse", [Namespace]:=Msgs)> GetOrderResponse
        SyncLock DtaStore.Lock
            Return New GetOrderResponse With {.Order = FindOrder(GetOrderRequest.OrderId)}
        End SyncLock
    End Function

    ''' <summary>The reservation's items become sold: the order is no longer reserved, GetOrders finds it.</summary>
    <WebMethod(), SoapDocumentMethod(Ws & "commitReservedOrderIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function CommitReservedOrder(<XmlElement([Namespace]:=Msgs)> ByVal CommitReservedOrderRequest As CommitReservedOrderRequest) As <XmlElement("CommitReservedOrderResponse", [Namespace]:=Msgs)> CommitReservedOrderResponse
        SyncLock DtaStore.Lock
            Dim o As Order = FindOrder(CommitReservedOrderRequest.OrderId)
            If o Is Nothing OrElse Not DtaStore.IsReserved(o) Then Throw New SoapException("ReservedOrderNotFoundException " & CommitReservedOrderRequest.OrderId, SoapException.ClientFaultCode)
            For Each item As OrderItem In o.OrderItems
                item.SalesStatus = SalesStatusEnum.Sold
            Next
        End SyncLock
        Return New CommitReservedOrderResponse()
    End Function

    ''' <summary>Replaces the reserved order with the one sent (e.g. with the barcodes of its tickets).</summary>
    <WebMethod(), SoapDocumentMethod(Ws & "updateReservedOrderIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function UpdateReservedOrder(<XmlElement([Namespace]:=Msgs)> ByVal UpdateReservedOrderRequest As UpdateReservedOrderRequest) As <XmlElement("UpdateReservedOrderResponse", [Namespace]:=Msgs)> UpdateReservedOrderResponse
        SyncLock DtaStore.Lock
            Dim i As Integer = DtaStore.ReservedOrders.FindIndex(Function(o) o.Id = UpdateReservedOrderRequest.Order.Id AndAlso DtaStore.IsReserved(o))
            If i < 0 Then Throw New SoapException("ReservedOrderNotFoundException " & UpdateReservedOrderRequest.Order.Id, SoapException.ClientFaultCode)
            DtaStore.ReservedOrders(i) = UpdateReservedOrderRequest.Order
        End SyncLock
        Return New UpdateReservedOrderResponse()
    End Function

    Private Shared Function FindOrder(ByVal Id As String) As Order
        Return If(DtaStore.ReservedOrders.FirstOrDefault(Function(o) o.Id = Id), DtaStore.Permissions.Select(Function(p) p.Order).FirstOrDefault(Function(o) o.Id = Id))
    End Function
End Class
