' Stand-in for the DTA sales web service that 003_DALTALIN (GAccessControlDTA.GetSalesService) calls; hosted by
' stubs/SoapHost at .../DTASalesServiceInterfacePort. Each permission that the permission stand-in sells is an
' order of one ticket; GetOrders finds them again by contractor, permission serial number, carrier identificator,
' confirmation or voucher number, a page at a time. The orders live in DtaStore.
Imports DALTALIN.SalesService

<WebService(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesws")>
Public Class DTASalesServiceInterfacePort
    Inherits WebService

    Private Const Msgs As String = "http://www.torvozo.com/dta/saleschannel/v16/salesmsgs"

    ''' <summary>The order of the n-th permission sold, P, on the request R's product and carrier.</summary>
    Friend Shared Function NewOrder(ByVal R As DALTALIN.PermissionService.CreatePermissionRequest, ByVal P As DtaStore.SoldPermission, ByVal N As Integer) As Order
        Dim ident As Identification
        If P.Carrier.Contains("-") Then
            Dim parts As String() = P.Carrier.Split("-"c)
            ident = New DataCarrierDescriptor With {.ChipId = parts(0), .SerialNumber = parts(1)}
        Else
            ident = New BarcodeIdentification(P.Carrier, BarcodeSymbologyEnum.Interleaved_2Of5)
        End If
        Dim ticket As New TicketItem With {.Id = "TI" & N, .Identifications = {ident}, .PermissionId = P.Id, .PermissionSerialNumber = P.SerialNumber,
            .SalesStatus = SalesStatusEnum.Sold, .SalesStatusSpecified = True, .PermissionStatus = PermissionStatusEnum.NONE, .PermissionStatusSpecified = True}
        Dim item As New TicketOrderItem With {.Id = "OI" & N, .ProductId = R.ProductId, .ConsumerCategoryId = R.ConsumerCategoryId, .PriceCategoryId = R.PriceCategoryId,
            .Quantity = 1, .ValidFrom = P.ValidFrom, .ValidFromSpecified = True, .IsDepotTicket = R.DepotFlag, .TicketItems = {ticket}}
        Return New Order With {.Id = "O" & N, .[Date] = Date.Now, .ConfirmationNumber = "CNF" & N.ToString("D6"), .OrderItems = {item}}
    End Function

    <WebMethod(), SoapDocumentMethod("http://www.torvozo.com/dta/saleschannel/v16/salesws:getOrdersIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetOrders(<XmlElement([Namespace]:=Msgs)> ByVal GetOrdersRequest As GetOrdersRequest) As <XmlElement("GetOrdersResponse", [Namespace]:=Msgs)> GetOrdersResponse
        Dim c As OrderSearchCriteriaExt = GetOrdersRequest.OrderSearchCriteria
        Dim found As New List(Of Order)
        SyncLock DtaStore.Lock
            For Each p As DtaStore.SoldPermission In DtaStore.Permissions
                If Not String.IsNullOrEmpty(c.ContractorId) AndAlso Not p.IsOf(c.ContractorId) Then Continue For
                If Not String.IsNullOrEmpty(c.PermissionSerialNumber) AndAlso c.PermissionSerialNumber <> p.SerialNumber Then Continue For
                If c.IdentificationSearchCriteria IsNot Nothing AndAlso Not String.IsNullOrEmpty(c.IdentificationSearchCriteria.AllIdentificators) AndAlso
                    p.Carrier <> c.IdentificationSearchCriteria.AllIdentificators AndAlso Not p.Carrier.EndsWith("-" & c.IdentificationSearchCriteria.AllIdentificators) Then Continue For
                If Not String.IsNullOrEmpty(c.ConfirmationNumber) AndAlso c.ConfirmationNumber <> p.Order.ConfirmationNumber Then Continue For
                If Not String.IsNullOrEmpty(c.VoucherNumber) AndAlso c.VoucherNumber <> p.Order.VoucherNumber Then Continue For
                found.Add(p.Order)
            Next
            ' Reservations once committed are orders like the others.
            found.AddRange(DtaStore.ReservedOrders.Where(Function(o) Not DtaStore.IsReserved(o) AndAlso (String.IsNullOrEmpty(c.ConfirmationNumber) OrElse c.ConfirmationNumber = o.ConfirmationNumber) AndAlso
                (String.IsNullOrEmpty(c.VoucherNumber) OrElse c.VoucherNumber = o.VoucherNumber) AndAlso String.IsNullOrEmpty(c.PermissionSerialNumber)))
        End SyncLock
        Dim first As Integer = 0, size As Integer = found.Count
        If c.PagingRequest IsNot Nothing Then first = CInt(c.PagingRequest.FirstRow) : size = CInt(c.PagingRequest.BlockSize)
        Return New GetOrdersResponse With {.OrderList = found.Skip(first).Take(size).ToArray(), .PagingResult = New PagingResult With {.TotalRows = found.Count}}
    End Function
End Class
