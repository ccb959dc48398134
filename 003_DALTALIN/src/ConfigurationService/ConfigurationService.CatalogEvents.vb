Option Strict On
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConfigurationService
    
    Partial Public Class ConfigurationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event SaveTimerCompleted As SaveTimerCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteTimerCompleted As DeleteTimerCompletedEventHandler
        
        '''<remarks/>
        Public Event CheckConnectivityOfContractorCompleted As CheckConnectivityOfContractorCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveCatalogCompleted As SaveCatalogCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCatalogCompleted As GetCatalogCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCatalogsCompleted As GetCatalogsCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveCatalogDataCompleted As SaveCatalogDataCompletedEventHandler
        
        '''<remarks/>
        Public Event ImportContractorDataCompleted As ImportContractorDataCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveOrganizationCompleted As SaveOrganizationCompletedEventHandler
        
        '''<remarks/>
        Public Event GetOrganizationCompleted As GetOrganizationCompletedEventHandler
        
        '''<remarks/>
        Public Event GetOrganizationsCompleted As GetOrganizationsCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveClientPropertiesCompleted As SaveClientPropertiesCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveDestinationCompleted As SaveDestinationCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDestinationCompleted As GetDestinationCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDestinationsCompleted As GetDestinationsCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveDestinationCatalogCompleted As SaveDestinationCatalogCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDestinationCatalogCompleted As GetDestinationCatalogCompletedEventHandler
        
        '''<remarks/>
        Public Event GetDestinationCatalogsCompleted As GetDestinationCatalogsCompletedEventHandler
        
        '''<remarks/>
        Public Event SetAssignedCatalogsOfDestinationCatalogCompleted As SetAssignedCatalogsOfDestinationCatalogCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAssignedCatalogsOfDestinationCatalogCompleted As GetAssignedCatalogsOfDestinationCatalogCompletedEventHandler
        
        '''<remarks/>
        Public Event SetAssignedSalesChannelsOfDestinationCompleted As SetAssignedSalesChannelsOfDestinationCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAssignedSalesChannelsOfDestinationCompleted As GetAssignedSalesChannelsOfDestinationCompletedEventHandler
        
    End Class
    
End Namespace
