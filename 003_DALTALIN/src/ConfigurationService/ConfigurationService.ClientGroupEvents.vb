Option Strict Off
Option Explicit On

Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConfigurationService
    
    Partial Public Class ConfigurationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event GetIdentificationTypesCompleted As GetIdentificationTypesCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteIdentificationTypeCompleted As DeleteIdentificationTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event SetAssignedContractorsOfIdentificationTypeCompleted As SetAssignedContractorsOfIdentificationTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAssignedContractorsOfIdentificationTypeCompleted As GetAssignedContractorsOfIdentificationTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event SetAssignedIdentificationIssuersOfIdentificationTypeCompleted As SetAssignedIdentificationIssuersOfIdentificationTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAssignedIdentificationIssuersOfIdentificationTypeCompleted As GetAssignedIdentificationIssuersOfIdentificationTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveClientGroupCompleted As SaveClientGroupCompletedEventHandler
        
        '''<remarks/>
        Public Event GetClientGroupCompleted As GetClientGroupCompletedEventHandler
        
        '''<remarks/>
        Public Event GetClientGroupsCompleted As GetClientGroupsCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteClientGroupCompleted As DeleteClientGroupCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveClientGroupTypeCompleted As SaveClientGroupTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetClientGroupTypeCompleted As GetClientGroupTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetClientGroupTypesCompleted As GetClientGroupTypesCompletedEventHandler
        
        '''<remarks/>
        Public Event SetAssignedClientsOfClientGroupCompleted As SetAssignedClientsOfClientGroupCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAssignedClientsOfClientGroupCompleted As GetAssignedClientsOfClientGroupCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateDataSharingForClientGroupCompleted As CreateDataSharingForClientGroupCompletedEventHandler
        
        '''<remarks/>
        Public Event SavePointOfSaleCompleted As SavePointOfSaleCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPointOfSaleCompleted As GetPointOfSaleCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPointOfSalesCompleted As GetPointOfSalesCompletedEventHandler
        
        '''<remarks/>
        Public Event DeletePointOfSaleCompleted As DeletePointOfSaleCompletedEventHandler
        
    End Class
    
End Namespace
