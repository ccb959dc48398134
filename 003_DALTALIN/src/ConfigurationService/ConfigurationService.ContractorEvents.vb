' Declares the completion events of the ConfigurationService SOAP client proxy, which gets its
' HTTP and SOAP message handling from SoapHttpClientProtocol. Because the class is partial, these
' declarations merge at compile time with the other ConfigurationService parts into one type. Each
' event is typed by its own delegate, so a handler attached with AddHandler, or through a
' WithEvents field and a Handles clause, must match that delegate's signature.
Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConfigurationService
    
    Partial Public Class ConfigurationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' In VB, raising an event that has no subscribers does nothing, so callers need only
        ''' attach handlers to the events they care about.
        ''' </summary>
        Public Event SaveContractorCompleted As SaveContractorCompletedEventHandler
        
        Public Event GetContractorCompleted As GetContractorCompletedEventHandler
        
        Public Event GetContractorsCompleted As GetContractorsCompletedEventHandler
        
        Public Event GetAccessConfigurationsCompleted As GetAccessConfigurationsCompletedEventHandler
        
        Public Event GetTxLogMessagesCompleted As GetTxLogMessagesCompletedEventHandler
        
        Public Event GetContractorSalesChannelsCompleted As GetContractorSalesChannelsCompletedEventHandler
        
        Public Event GetContractorSalesChannelsDataCompleted As GetContractorSalesChannelsDataCompletedEventHandler
        
        Public Event GetSalesChannelContractorsCompleted As GetSalesChannelContractorsCompletedEventHandler
        
        Public Event GetSalesChannelContractorsDataCompleted As GetSalesChannelContractorsDataCompletedEventHandler
        
        ''' <summary>
        ''' Contractors and destinations each have separate Set and Get plugin-assignment events, so
        ''' a handler on one of these four never receives another's completions.
        ''' </summary>
        Public Event SetAssignedPluginsOfContractorCompleted As SetAssignedPluginsOfContractorCompletedEventHandler
        
        Public Event GetAssignedPluginsOfContractorCompleted As GetAssignedPluginsOfContractorCompletedEventHandler
        
        Public Event SetAssignedPluginsOfDestinationCompleted As SetAssignedPluginsOfDestinationCompletedEventHandler
        
        Public Event GetAssignedPluginsOfDestinationCompleted As GetAssignedPluginsOfDestinationCompletedEventHandler
        
        Public Event StartCatalogTimerCompleted As StartCatalogTimerCompletedEventHandler
        
        Public Event StartContractorTimerCompleted As StartContractorTimerCompletedEventHandler
        
        Public Event StartSystemTimerCompleted As StartSystemTimerCompletedEventHandler
        
        ''' <summary>
        ''' Timer events are split by timer kind and by call, so listing contractor timers and
        ''' fetching a single one report through different events.
        ''' </summary>
        Public Event GetContractorTimersCompleted As GetContractorTimersCompletedEventHandler
        
        Public Event GetContractorTimerCompleted As GetContractorTimerCompletedEventHandler
        
        Public Event GetCatalogTimersCompleted As GetCatalogTimersCompletedEventHandler
        
        Public Event GetCatalogTimerCompleted As GetCatalogTimerCompletedEventHandler
        
        Public Event GetSystemTimersCompleted As GetSystemTimersCompletedEventHandler
        
        Public Event GetSystemTimerCompleted As GetSystemTimerCompletedEventHandler
        
    End Class
    
End Namespace
