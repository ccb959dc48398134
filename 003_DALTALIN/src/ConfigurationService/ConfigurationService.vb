' Client-side proxy for a SOAP configuration web service: the class derives from
' SoapHttpClientProtocol, so the base class does the HTTP transport and XML serialization while
' this part holds per-operation state and endpoint settings. An optional AuthenticationHeader
' lives in a private field exposed through AuthenticationHeaderValue, and each remote operation
' has its own SendOrPostCallback slot for completion notifications. The constructor takes the
' endpoint address from application settings. The shadowed Url and UseDefaultCredentials
' properties coordinate through the useDefaultCredentialsSetExplicitly flag. Default credentials
' switched on automatically for a local file-system endpoint are switched off again when the
' address moves to a non-local one, unless a caller set them deliberately.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConfigurationService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ConfigurationServiceBinding", [Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ClientSearchCriteria))>  _
    Partial Public Class ConfigurationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for AuthenticationHeaderValue; it is Nothing until a caller assigns that
        ''' property.
        ''' </summary>
        Private authenticationHeaderValueField As AuthenticationHeader
        
        ''' <summary>
        ''' Each remote operation has one SendOrPostCallback slot, named after the operation it
        ''' completes. Such a delegate takes a single Object state argument, and each slot is
        ''' Nothing until it is assigned.
        ''' </summary>
        Private GetVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveContractorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContractorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContractorsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAccessConfigurationsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTxLogMessagesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContractorSalesChannelsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContractorSalesChannelsDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSalesChannelContractorsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSalesChannelContractorsDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedPluginsOfContractorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedPluginsOfContractorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedPluginsOfDestinationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedPluginsOfDestinationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StartCatalogTimerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StartContractorTimerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private StartSystemTimerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContractorTimersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContractorTimerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCatalogTimersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCatalogTimerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSystemTimersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSystemTimerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveTimerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteTimerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckConnectivityOfContractorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveCatalogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCatalogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCatalogsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveCatalogDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ImportContractorDataOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveOrganizationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOrganizationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOrganizationsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveClientPropertiesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveDestinationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDestinationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDestinationsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveDestinationCatalogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDestinationCatalogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDestinationCatalogsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Assignment operations come in Set/Get pairs such as these two, and each half has its own
        ''' callback slot, so adding or renaming an operation means touching both fields.
        ''' </summary>
        Private SetAssignedCatalogsOfDestinationCatalogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedCatalogsOfDestinationCatalogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedSalesChannelsOfDestinationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedSalesChannelsOfDestinationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedContractorsOfDestinationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedContractorsOfDestinationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedSalesChannelsOfOrganizationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedSalesChannelsOfOrganizationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedContractorsOfOrganizationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedContractorsOfOrganizationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetUsersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteUserOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveChipTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetChipTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetChipTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteChipTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveIdentificationIssuerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetIdentificationIssuerOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetIdentificationIssuersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveSalesChannelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSalesChannelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetSalesChannelsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedCatalogsOfSalesChannelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedCatalogsOfSalesChannelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedSalesChannelsOfCatalogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedSalesChannelsOfCatalogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetInvitedOrganizationsOfCatalogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetInvitedOrganizationsOfCatalogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCatalogInvitationsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedDestinationsOfOrganizationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedDestinationsOfOrganizationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedDestinationCatalogsOfSalesChannelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedDestinationCatalogsOfSalesChannelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedSalesChannelsOfSalesChannelOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' SetAssignedSalesChannelsOfSalesChannel and SetAssignedSalesChannelsOfSalesChannels are
        ''' separate slots whose names differ only by the final plural, so check the exact name
        ''' before wiring either one.
        ''' </summary>
        Private SetAssignedSalesChannelsOfSalesChannelsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedSalesChannelsOfSalesChannelOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SavePluginOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPluginOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPluginsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeletePluginOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveIdentificationTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetIdentificationTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetIdentificationTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteIdentificationTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedContractorsOfIdentificationTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedContractorsOfIdentificationTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedIdentificationIssuersOfIdentificationTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedIdentificationIssuersOfIdentificationTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveClientGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetClientGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetClientGroupsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteClientGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveClientGroupTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetClientGroupTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetClientGroupTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SetAssignedClientsOfClientGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAssignedClientsOfClientGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateDataSharingForClientGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SavePointOfSaleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPointOfSaleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether UseDefaultCredentials was chosen by a caller (True) or switched on
        ''' automatically for a local endpoint (False). The Url setter consults it before turning
        ''' default credentials off, and as a Boolean field it starts out False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first, so the protocol's own defaults for Url and
            ' credentials exist before this constructor replaces them.
            MyBase.New
            ' Me.Url goes through the shadowed setter rather than straight to the base property.
            ' At this point useDefaultCredentialsSetExplicitly is still False, so that setter
            ' clears default credentials if the previous base Url counted as local and the
            ' settings value does not.
            Me.Url = My.MySettings.Default.DALTALIN_ConfigurationService_ConfigurationService
            ' For a local file-system endpoint the proxy enables default credentials itself. For
            ' any other endpoint the Else branch leaves the base credential setting untouched but
            ' still marks it as explicit.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Assigning through Me.UseDefaultCredentials runs the shadowed setter, which sets
                ' useDefaultCredentialsSetExplicitly to True as a side effect. The next line must
                ' stay after this one to undo that.
                Me.UseDefaultCredentials = true
                ' Marks the True value as automatic, so a later Url change to a non-local address
                ' turns default credentials back off. Swapping this line with the previous one
                ' would leave the flag True and block that reset.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' Because the flag starts True for non-local endpoints, later Url changes never
                ' alter UseDefaultCredentials on a proxy that was constructed with a non-local
                ' address.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Stores whatever AuthenticationHeader the caller supplies, without validation; Nothing is
        ''' accepted and simply returned again by the getter.
        ''' </summary>
        Public Property AuthenticationHeaderValue() As AuthenticationHeader
            Get
                Return Me.authenticationHeaderValueField
            End Get
            Set
                Me.authenticationHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Declared with Shadows rather than Overrides, so this logic runs only when the object is
        ''' referenced as ConfigurationService. Code holding it as SoapHttpClientProtocol reaches
        ''' the base Url directly and skips the credential adjustment.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is local, default
                ' credentials were enabled automatically, and the new address is not local.
                ' Example: after construction with a local address, UseDefaultCredentials is True
                ' and the flag is False, so assigning a non-local Url sets it to False. Assigning
                ' another local Url, or any Url after a caller has set UseDefaultCredentials,
                ' changes nothing.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes MyBase directly so the flag stays False; going through
                    ' Me.UseDefaultCredentials would mark the value as explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base address is replaced only after the check, because the check compares
                ' the old MyBase.Url with the incoming value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Also declared with Shadows, so only assignments made through a ConfigurationService
        ''' reference update useDefaultCredentialsSetExplicitly.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment counts as explicit, even False or the value already in effect,
                ' and from then on it stops the Url setter from resetting credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetVersionCompleted As GetVersionCompletedEventHandler
        
    End Class
    
End Namespace
