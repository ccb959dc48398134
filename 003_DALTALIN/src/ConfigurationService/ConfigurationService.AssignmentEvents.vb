' Declares completion events on a SOAP HTTP client class for catalog and sales-channel
' assignments, catalog invitations, organization destinations, plugins and identification types.
' Each event is typed by its own delegate, so a subscriber's handler must match that delegate's
' signature. Handlers attach through AddHandler or a WithEvents field, and in Visual Basic a
' RaiseEvent with no handlers attached does nothing.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConfigurationService
    
    Partial Public Class ConfigurationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Reads and writes of the same assignment have separate events, so a handler for a read is
        ''' not called when a write finishes.
        ''' </summary>
        Public Event GetAssignedCatalogsOfSalesChannelCompleted As GetAssignedCatalogsOfSalesChannelCompletedEventHandler
        
        Public Event SetAssignedSalesChannelsOfCatalogCompleted As SetAssignedSalesChannelsOfCatalogCompletedEventHandler
        
        Public Event GetAssignedSalesChannelsOfCatalogCompleted As GetAssignedSalesChannelsOfCatalogCompletedEventHandler
        
        Public Event SetInvitedOrganizationsOfCatalogCompleted As SetInvitedOrganizationsOfCatalogCompletedEventHandler
        
        Public Event GetInvitedOrganizationsOfCatalogCompleted As GetInvitedOrganizationsOfCatalogCompletedEventHandler
        
        Public Event GetCatalogInvitationsCompleted As GetCatalogInvitationsCompletedEventHandler
        
        ''' <summary>
        ''' These destination events key on an organization, while the next pair keys on a sales
        ''' channel.
        ''' </summary>
        Public Event SetAssignedDestinationsOfOrganizationCompleted As SetAssignedDestinationsOfOrganizationCompletedEventHandler
        
        Public Event GetAssignedDestinationsOfOrganizationCompleted As GetAssignedDestinationsOfOrganizationCompletedEventHandler
        
        Public Event SetAssignedDestinationCatalogsOfSalesChannelCompleted As SetAssignedDestinationCatalogsOfSalesChannelCompletedEventHandler
        
        Public Event GetAssignedDestinationCatalogsOfSalesChannelCompleted As GetAssignedDestinationCatalogsOfSalesChannelCompletedEventHandler
        
        Public Event SetAssignedSalesChannelsOfSalesChannelCompleted As SetAssignedSalesChannelsOfSalesChannelCompletedEventHandler
        
        ''' <summary>
        ''' This event differs from the one above only by the plural SalesChannels, and a handler on
        ''' one is not called for the other.
        ''' </summary>
        Public Event SetAssignedSalesChannelsOfSalesChannelsCompleted As SetAssignedSalesChannelsOfSalesChannelsCompletedEventHandler
        
        Public Event GetAssignedSalesChannelsOfSalesChannelCompleted As GetAssignedSalesChannelsOfSalesChannelCompletedEventHandler
        
        ''' <summary>
        ''' Plugin events cover save, single get, list get and delete separately.
        ''' </summary>
        Public Event SavePluginCompleted As SavePluginCompletedEventHandler
        
        Public Event GetPluginCompleted As GetPluginCompletedEventHandler
        
        Public Event GetPluginsCompleted As GetPluginsCompletedEventHandler
        
        Public Event DeletePluginCompleted As DeletePluginCompletedEventHandler
        
        Public Event SaveIdentificationTypeCompleted As SaveIdentificationTypeCompletedEventHandler
        
        Public Event GetIdentificationTypeCompleted As GetIdentificationTypeCompletedEventHandler
        
    End Class
    
End Namespace
