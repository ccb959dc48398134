' The completion events of TorvozoSalesServicev16 that its slices raise and no slice declares.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService

    Partial Public Class TorvozoSalesServicev16
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        Public Event AbortProductionOfPendingOrderCompleted As AbortProductionOfPendingOrderCompletedEventHandler

        Public Event CancelOrderCompleted As CancelOrderCompletedEventHandler

        Public Event CancelOrderItemCompleted As CancelOrderItemCompletedEventHandler

        ''' <summary>
        ''' CancelOrderItemWithPaymentsCompleted and CancelOrderItemCompleted are separate events,
        ''' so a handler attached to one is not run when the other is raised.
        ''' </summary>
        Public Event CancelOrderItemWithPaymentsCompleted As CancelOrderItemWithPaymentsCompletedEventHandler

        ''' <summary>
        ''' The plural CancelOrderItemsCompleted is its own event as well, so code that cancels one
        ''' item and code that cancels several items must each subscribe to the matching event.
        ''' </summary>
        Public Event CancelOrderItemsCompleted As CancelOrderItemsCompletedEventHandler

        Public Event CancelOrderItemsWithPaymentsCompleted As CancelOrderItemsWithPaymentsCompletedEventHandler

        Public Event CancelOrderWithPaymentsCompleted As CancelOrderWithPaymentsCompletedEventHandler

        Public Event CancelReservedOrderCompleted As CancelReservedOrderCompletedEventHandler

        Public Event CancelReservedOrderWithPaymentsCompleted As CancelReservedOrderWithPaymentsCompletedEventHandler

        Public Event CancelTicketOrderItemsCompleted As CancelTicketOrderItemsCompletedEventHandler

        Public Event CancelTicketOrderItemsWithPaymentsCompleted As CancelTicketOrderItemsWithPaymentsCompletedEventHandler

        ''' <summary>
        ''' Committing a pending order and committing a reserved order complete through different
        ''' events, CommitPendingOrderCompleted here and CommitReservedOrderCompleted below.
        ''' </summary>
        Public Event CommitPendingOrderCompleted As CommitPendingOrderCompletedEventHandler

        Public Event CommitReservedOrderCompleted As CommitReservedOrderCompletedEventHandler

        Public Event CreateOrderWithPaymentsCompleted As CreateOrderWithPaymentsCompletedEventHandler

        Public Event CreatePendingOrderCompleted As CreatePendingOrderCompletedEventHandler

        Public Event CreateReservedOrderCompleted As CreateReservedOrderCompletedEventHandler

        Public Event CreateReservedOrderWithPaymentsCompleted As CreateReservedOrderWithPaymentsCompletedEventHandler

        Public Event DeleteConsumptionItemCompleted As DeleteConsumptionItemCompletedEventHandler

        Public Event GetIdentificationSerialNumberCompleted As GetIdentificationSerialNumberCompletedEventHandler

        ''' <summary>
        ''' GetOrderCompleted stands apart from the four paged or compressed order reads below, and
        ''' each of those four has its own event too.
        ''' </summary>
        Public Event GetOrderCompleted As GetOrderCompletedEventHandler

        Public Event GetOrdersCompressedCompleted As GetOrdersCompressedCompletedEventHandler

        ''' <summary>
        ''' GetOrdersCompressedPagedCompleted is not raised together with
        ''' GetOrdersCompressedCompleted or GetOrdersPagedCompleted; a caller listening for both
        ''' compression and paging needs this event.
        ''' </summary>
        Public Event GetOrdersCompressedPagedCompleted As GetOrdersCompressedPagedCompletedEventHandler

        Public Event GetOrdersPagedCompleted As GetOrdersPagedCompletedEventHandler

        Public Event GetReservedOrdersPagedCompleted As GetReservedOrdersPagedCompletedEventHandler

        Public Event GetTicketItemDetailsCompleted As GetTicketItemDetailsCompletedEventHandler

        Public Event GetTicketItemsByStatusChangeCompleted As GetTicketItemsByStatusChangeCompletedEventHandler

        Public Event IdentificationPinFeasibilityCheckCompleted As IdentificationPinFeasibilityCheckCompletedEventHandler

        Public Event ProductIdentificationFeasibilityCheckCompleted As ProductIdentificationFeasibilityCheckCompletedEventHandler

        Public Event ReplacePendingOrderCompleted As ReplacePendingOrderCompletedEventHandler

        Public Event RollbackOrderCompleted As RollbackOrderCompletedEventHandler

        Public Event SearchTicketItemCompleted As SearchTicketItemCompletedEventHandler

        Public Event UpdateOrderAttributesCompleted As UpdateOrderAttributesCompletedEventHandler

        Public Event UpdateOrderItemAttributesCompleted As UpdateOrderItemAttributesCompletedEventHandler

        Public Event UpdateReservedOrderCompleted As UpdateReservedOrderCompletedEventHandler

        Public Event UpdateTicketItemAttributesCompleted As UpdateTicketItemAttributesCompletedEventHandler

        ''' <summary>
        ''' Each event is typed by its own handler delegate, so a subscriber attaches with
        ''' AddHandler, or with a WithEvents field and Handles, to just the operation it waits for.
        ''' If no handler is attached, raising the event does nothing.
        ''' </summary>
        Public Event ValidateIdentificationCompleted As ValidateIdentificationCompletedEventHandler

    End Class

End Namespace
