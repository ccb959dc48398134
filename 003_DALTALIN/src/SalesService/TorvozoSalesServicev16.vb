' Declares a SOAP client class for a sales web service. Inheriting SoapHttpClientProtocol gives it
' the framework's HTTP transport, endpoint URL, credentials and XML serialization of SOAP
' messages. Its members are public events, one per service operation, each typed by its own
' completion-handler delegate. Callers subscribe to an event to receive that operation's result
' without blocking.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService

    Partial Public Class TorvozoSalesServicev16
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Block, unblock, lookup, status and price operations on identifications each have a
        ''' separate event, so a handler on one is not notified of the others.
        ''' </summary>
        Public Event BlockIdentificationCompleted As BlockIdentificationCompletedEventHandler

        Public Event UnblockIdentificationCompleted As UnblockIdentificationCompletedEventHandler

        Public Event GetIdentificationCompleted As GetIdentificationCompletedEventHandler

        Public Event GetIdentificationsCompleted As GetIdentificationsCompletedEventHandler

        Public Event GetIdentificationStatusCompleted As GetIdentificationStatusCompletedEventHandler

        Public Event GetAllIdentificationConsumptionPricesCompleted As GetAllIdentificationConsumptionPricesCompletedEventHandler

        Public Event DetermineAvailableContingentCompleted As DetermineAvailableContingentCompletedEventHandler

        ''' <summary>
        ''' Identification changes on a ticket item come in three forms, replace, add and remove,
        ''' each with its own completion event.
        ''' </summary>
        Public Event ReplaceTicketItemIdentificationCompleted As ReplaceTicketItemIdentificationCompletedEventHandler

        Public Event AddTicketItemIdentificationCompleted As AddTicketItemIdentificationCompletedEventHandler

        Public Event RemoveTicketItemIdentificationCompleted As RemoveTicketItemIdentificationCompletedEventHandler

        ''' <summary>
        ''' Pricing results are split by scope: a single order item, a whole order, a consumption
        ''' and a refund amount.
        ''' </summary>
        Public Event CalculateOrderItemPriceCompleted As CalculateOrderItemPriceCompletedEventHandler

        Public Event CalculateOrderPriceCompleted As CalculateOrderPriceCompletedEventHandler

        Public Event CreateSinglePermissionTicketCompleted As CreateSinglePermissionTicketCompletedEventHandler

        Public Event CalculateConsumptionPriceCompleted As CalculateConsumptionPriceCompletedEventHandler

        Public Event CreateConsumptionItemCompleted As CreateConsumptionItemCompletedEventHandler

        Public Event CalculateRefundAmountCompleted As CalculateRefundAmountCompletedEventHandler

        Public Event RefundTicketItemCompleted As RefundTicketItemCompletedEventHandler

        Public Event ReserveItemCompleted As ReserveItemCompletedEventHandler

        ''' <summary>
        ''' An event with no subscribers holds Nothing, and raising it with RaiseEvent in Visual
        ''' Basic then does nothing.
        ''' </summary>
        Public Event GetVersionCompleted As GetVersionCompletedEventHandler

        Public Event GetDynamicPricingRuleCompleted As GetDynamicPricingRuleCompletedEventHandler

        Public Event IdentificationFeasibilityCheckCompleted As IdentificationFeasibilityCheckCompletedEventHandler

    End Class

End Namespace
