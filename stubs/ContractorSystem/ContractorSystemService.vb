' Stand-in for the contractor's system (the SOAP service behind binding ContractorSystemService that
' LorvaNor.ContractorService calls): implements GWSDTAService.IContractorService as an ASMX class, served by
' stubs/SoapHost. Each operation carries the proxy's own SOAP attributes so the wire matches; the work is
' done by ContractorStore, which keeps what the calls send in memory.
Imports System.Web.Services
Imports GWSDTAService
Imports LorvaNor

<WebService([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractorservice"),
 WebServiceBinding(Name:="ContractorSystemService", [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractorservice"),
 System.Xml.Serialization.XmlInclude(GetType(ErrorInformation))>
Public Class ContractorSystemService
    Inherits WebService
    Implements IContractorService

    Public AuthenticationHeaderValue As AuthenticationHeader

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/GetProductCata"& _ 
        "log", RequestElementName:="GetProductCatalogRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetProductCatalog() As <System.Xml.Serialization.XmlElementAttribute("Catalog")> Catalog Implements IContractorService.GetProductCatalog
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.GetProductCatalog(Me.AuthenticationHeaderValue.ContractorId)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/GetContractorD"& _ 
        "ata", RequestElementName:="GetContractorDataRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetContractorData() As <System.Xml.Serialization.XmlElementAttribute("Contractor")> Contractor Implements IContractorService.GetContractorData
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.GetContractorData(Me.AuthenticationHeaderValue.ContractorId)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/BookOrders", RequestElementName:="BookOrdersRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BookOrders(<System.Xml.Serialization.XmlArrayItemAttribute("OrderInformationItem", [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IsNullable:=false)> ByVal OrderInformations() As OrderInformation) As <System.Xml.Serialization.XmlArrayAttribute("OrderConfirmations"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IsNullable:=false)>  _
            OrderConfirmation() Implements IContractorService.BookOrders
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.BookOrders(Me.AuthenticationHeaderValue.ContractorId, OrderInformations)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/CancelItems", RequestElementName:="CancelItemsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CancelItems(<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal ItemIdentifiers() As ItemIdentifier) As <System.Xml.Serialization.XmlArrayAttribute("CancelationErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            CancelationError() Implements IContractorService.CancelItems
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.CancelItems(Me.AuthenticationHeaderValue.ContractorId, ItemIdentifiers)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/CancelTicketIt"& _ 
        "ems", RequestElementName:="CancelTicketItemsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CancelTicketItems(<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal TicketItemIdentifiers() As TicketItemIdentifier) As <System.Xml.Serialization.XmlArrayAttribute("CancelationErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            CancelationError() Implements IContractorService.CancelTicketItems
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.CancelTicketItems(Me.AuthenticationHeaderValue.ContractorId, TicketItemIdentifiers)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/BlockIdentific"& _ 
        "ations", RequestElementName:="BlockIdentificationsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BlockIdentifications(<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal BlockIdentificationCallItems() As BlockIdentificationCallItem) As <System.Xml.Serialization.XmlArrayAttribute("IdentificationErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            IdentificationError() Implements IContractorService.BlockIdentifications
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.BlockIdentifications(Me.AuthenticationHeaderValue.ContractorId, BlockIdentificationCallItems)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/UnblockIdentifi"& _ 
        "cations", RequestElementName:="UnblockIdentificationsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UnblockIdentifications(<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)> ByVal Identifications() As Identification) As <System.Xml.Serialization.XmlArrayAttribute("IdentificationErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            IdentificationError() Implements IContractorService.UnblockIdentifications
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.UnblockIdentifications(Me.AuthenticationHeaderValue.ContractorId, Identifications)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/CheckOrderCons"& _ 
        "umptionStatus", RequestElementName:="CheckOrderConsumptionStatusRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckOrderConsumptionStatus(<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IsNullable:=false)> ByVal ConsumptionIdentifierList() As ConsumptionIdentifier) As <System.Xml.Serialization.XmlArrayAttribute("ConsumptionList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IsNullable:=false)>  _
            ConsumptionItem() Implements IContractorService.CheckOrderConsumptionStatus
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.CheckOrderConsumptionStatus(Me.AuthenticationHeaderValue.ContractorId, ConsumptionIdentifierList)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/CheckOnlineSta"& _ 
        "tus", RequestElementName:="CheckOnlineStatusRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckOnlineStatus() As <System.Xml.Serialization.XmlArrayAttribute("SystemAvailabilities"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractor", IsNullable:=false)>  _
            AccessLocationItem() Implements IContractorService.CheckOnlineStatus
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.CheckOnlineStatus(Me.AuthenticationHeaderValue.ContractorId)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/GetPermission"& _ 
        "", RequestElementName:="GetPermissionRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPermission(ByVal PermissionSerialNumber As String) As <System.Xml.Serialization.XmlElementAttribute("Permission")> Permission Implements IContractorService.GetPermission
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.GetPermission(Me.AuthenticationHeaderValue.ContractorId, PermissionSerialNumber)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/GetPermission"& _ 
        "s", RequestElementName:="GetPermissionsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPermissions(ByVal Identification As Identification, ByVal StartDate As Date, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal StartDateSpecified As Boolean, ByVal EndDate As Date, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal EndDateSpecified As Boolean, ByVal OnlyValidOnes As Boolean) As <System.Xml.Serialization.XmlArrayAttribute("Permissions"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission", IsNullable:=false)>  _
            Permission() Implements IContractorService.GetPermissions
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.GetPermissions(Me.AuthenticationHeaderValue.ContractorId, Identification, StartDate, StartDateSpecified, EndDate, EndDateSpecified, OnlyValidOnes)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/BlockPermissio"& _ 
        "ns", RequestElementName:="BlockPermissionsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BlockPermissions(<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission", IsNullable:=false)> ByVal BlockPermissionCallItems() As BlockPermissionCallItem) As <System.Xml.Serialization.XmlArrayAttribute("PermissionErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            PermissionError() Implements IContractorService.BlockPermissions
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.BlockPermissions(Me.AuthenticationHeaderValue.ContractorId, BlockPermissionCallItems)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/UnblockPermiss"& _ 
        "ions", RequestElementName:="UnblockPermissionsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UnblockPermissions(<System.Xml.Serialization.XmlArrayItemAttribute("PermissionSerialNumber", [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission", IsNullable:=false)> ByVal PermissionSerialNumbers() As String) As <System.Xml.Serialization.XmlArrayAttribute("PermissionErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            PermissionError() Implements IContractorService.UnblockPermissions
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.UnblockPermissions(Me.AuthenticationHeaderValue.ContractorId, PermissionSerialNumbers)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/UpdatePermissio"& _ 
        "ns", RequestElementName:="UpdatePermissionsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdatePermissions(<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission", IsNullable:=false)> ByVal UpdatePermissionCallItems() As UpdatePermissionCallItem) As <System.Xml.Serialization.XmlArrayAttribute("PermissionErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            PermissionError()
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.UpdatePermissions(Me.AuthenticationHeaderValue.ContractorId, UpdatePermissionCallItems)
    End Function

    <WebMethod(), System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/GetVersion", RequestElementName:="GetVersionRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetVersion() As <System.Xml.Serialization.XmlElementAttribute("Version")> Version Implements IContractorService.GetVersion
        ContractorStore.Authenticate(Me.AuthenticationHeaderValue)
        Return ContractorStore.GetVersion(Me.AuthenticationHeaderValue.ContractorId)
    End Function

    ''' <summary>The stand-in turnstile (client ContractorGate); see ContractorStore.PassGate.</summary>
    <WebMethod()>
    Public Function PassGate(ByVal SerialNumber As String, ByVal AccessLocationId As String) As Boolean
        Return ContractorStore.PassGate(SerialNumber, AccessLocationId)
    End Function
End Class
