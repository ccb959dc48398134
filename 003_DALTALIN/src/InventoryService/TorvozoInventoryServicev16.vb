' Client for an inventory SOAP web service. Each remote operation has three parts: a blocking
' method that wraps the base class's Invoke, a pair of Async overloads that wrap InvokeAsync, and
' a private callback that turns the completion into a typed Completed event. Every operation sends
' the AuthenticationHeaderValue property as a SOAP header, so callers set it before calling. The
' constructor reads the endpoint from application settings. The Url and UseDefaultCredentials
' properties share the useDefaultCredentialsSetExplicitly flag, which decides whether a change of
' URL may turn default credentials off. IsLocalFileSystemWebService drives that decision by
' treating host localhost on a port of 1024 or above as local.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace InventoryService

    ''' <summary>
    ''' The binding attribute names the service binding and namespace that the SOAP actions below
    ''' belong to. XmlInclude registers BaseAttribute with the XmlSerializer, so instances of it can
    ''' be written and read where a member is declared with a more general type; without it those
    ''' payloads fail at serialization. DebuggerStepThrough makes the debugger step over these
    ''' members. Inheriting SoapHttpClientProtocol supplies Invoke, InvokeAsync, CancelAsync,
    ''' Timeout and the credential handling used throughout the class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.3761.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Torvozo.InventoryService.v16", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventoryws"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseAttribute))>  _
    Public Class TorvozoInventoryServicev16
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        ''' <summary>
        ''' Backing store for AuthenticationHeaderValue. It starts as Nothing and is read when each
        ''' call is made, not at construction, so assigning a new header affects the next request
        ''' sent.
        ''' </summary>
        Private authenticationHeaderValueField As AuthenticationHeader

        ''' <summary>
        ''' Cached delegate to OnGetCatalogInfoForProductOperationCompleted. It is created on the
        ''' first two-argument GetCatalogInfoForProductAsync call and reused afterwards. Every other
        ''' OperationCompleted field below follows the same lazy pattern for its own operation.
        ''' </summary>
        Private GetCatalogInfoForProductOperationCompleted As System.Threading.SendOrPostCallback

        Private GetETicketInfoForProductOperationCompleted As System.Threading.SendOrPostCallback

        Private GetContractorsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetContractorOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAccessLocationsOfContractorOperationCompleted As System.Threading.SendOrPostCallback

        Private GetCatalogOperationCompleted As System.Threading.SendOrPostCallback

        Private GetCatalogWithAllProductsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetCatalogInfosOperationCompleted As System.Threading.SendOrPostCallback

        Private GetProductsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetProductOperationCompleted As System.Threading.SendOrPostCallback

        Private GetTaxModelsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetTaxModelOperationCompleted As System.Threading.SendOrPostCallback

        Private GetPrintMasksOperationCompleted As System.Threading.SendOrPostCallback

        Private GetPrintMaskOperationCompleted As System.Threading.SendOrPostCallback

        Private GetTicketMediasOperationCompleted As System.Threading.SendOrPostCallback

        Private GetTicketMediaOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAttributeTypesOperationCompleted As System.Threading.SendOrPostCallback

        Private GetAttributeTypeOperationCompleted As System.Threading.SendOrPostCallback

        Private GetTimePeriodsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetTimePeriodOperationCompleted As System.Threading.SendOrPostCallback

        Private GetConsumerCategoriesOperationCompleted As System.Threading.SendOrPostCallback

        Private GetConsumerCategoryOperationCompleted As System.Threading.SendOrPostCallback

        Private GetProductCategoriesOperationCompleted As System.Threading.SendOrPostCallback

        Private GetProductCategoryOperationCompleted As System.Threading.SendOrPostCallback

        Private GetValidityCategoriesOperationCompleted As System.Threading.SendOrPostCallback

        Private GetValidityCategoryOperationCompleted As System.Threading.SendOrPostCallback

        Private CalculatePriceOperationCompleted As System.Threading.SendOrPostCallback

        Private CalculatePricesOperationCompleted As System.Threading.SendOrPostCallback

        Private CalculateTaxedProductPriceOperationCompleted As System.Threading.SendOrPostCallback

        Private GetCatalogVersionOperationCompleted As System.Threading.SendOrPostCallback

        Private GetPriceCategoriesOperationCompleted As System.Threading.SendOrPostCallback

        Private GetPriceCategoryOperationCompleted As System.Threading.SendOrPostCallback

        Private GetPriceListsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetPriceListOperationCompleted As System.Threading.SendOrPostCallback

        Private GetContractorSystemAvailabilityStatusOperationCompleted As System.Threading.SendOrPostCallback

        Private GetIdentificationTypesOperationCompleted As System.Threading.SendOrPostCallback

        Private GetSupportedGenericIdentificationTypesOperationCompleted As System.Threading.SendOrPostCallback

        Private GetProductsWithPricesOperationCompleted As System.Threading.SendOrPostCallback

        Private GetProductsWithPricesI18nOperationCompleted As System.Threading.SendOrPostCallback

        Private GetProductGroupsOperationCompleted As System.Threading.SendOrPostCallback

        Private GetDynamicPricingRuleOperationCompleted As System.Threading.SendOrPostCallback

        Private GetTicketDefinitionMandatoryDataOperationCompleted As System.Threading.SendOrPostCallback

        Private GetVersionOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' Last of the cached completion delegates. There is exactly one such field per operation,
        ''' and only that operation's Async method uses it. Adding an operation therefore means
        ''' adding a field, an event, the synchronous method, two Async overloads and a private
        ''' handler together.
        ''' </summary>
        Private GetTicketMediaProductAssignmentsOperationCompleted As System.Threading.SendOrPostCallback

        ''' <summary>
        ''' True once a caller has assigned UseDefaultCredentials through this class, or when the
        ''' first URL was not local. It stays False only while the constructor's automatic choice
        ''' for a local URL is in effect. The Url setter reads it to decide whether it may undo that
        ''' automatic choice.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean

        Public Sub New()
            ' VB requires the base constructor call first, and the Url assignment below relies on
            ' the base client being initialised.
            MyBase.New
            ' The assignment goes through this class's Url property, not MyBase.Url. The base URL
            ' is not yet set at this point, so the setter's check on the old URL returns False and
            ' credentials stay as they are.
            Me.Url = Global.DALTALIN.My.MySettings.Default.DALTALIN_InventoryService_Torvozo_InventoryService
            ' Example: a configured endpoint with host localhost and port 8080 makes this True and
            ' turns default credentials on. The same host on plain HTTP with no port means port
            ' 80, which gives False.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the overloaded setter, which sets the flag to True. The next
                ' line must come after it to mark the choice as automatic. Swapping the two lines
                ' would leave the flag True, and the Url setter would then never turn these
                ' credentials off.
                Me.UseDefaultCredentials = true
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting URL counts as an explicit choice. Later Url changes then
                ' never alter UseDefaultCredentials for this instance, and moving to a local URL
                ' later does not switch them on.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub

        ''' <summary>
        ''' Holds the header sent with every operation. Its name is the string given to each
        ''' SoapHeaderAttribute below, so renaming it means changing all of those attributes too.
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
        ''' Overloads hides the base Url by name instead of overriding it. Code that holds this
        ''' client through a SoapHttpClientProtocol reference calls the base setter and skips the
        ''' credential rule below.
        ''' </summary>
        Public Overloads Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Credentials are switched off only when all three conditions hold: the current
                ' URL is local, default credentials were turned on automatically rather than by a
                ' caller, and the new URL is not local. Example: construct with localhost:8080
                ' (credentials on, flag False), then set a remote host; the condition is True and
                ' credentials go off. Setting localhost:9000 instead leaves them on.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes through MyBase rather than Me so the flag stays False. Going through
                    ' Me would wrongly record the change as a caller's explicit choice.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored only after the check, because the check needs the old
                ' value still held in MyBase.Url.
                MyBase.Url = value
            End Set
        End Property

        ''' <summary>
        ''' The same hiding applies as for Url: only assignments made through this class's type
        ''' update the flag.
        ''' </summary>
        Public Overloads Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                ' Any assignment marks credentials as chosen by the caller, even one that repeats
                ' the current value. From then on the Url setter leaves them alone.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property

        ''' <summary>
        ''' Raised once for each completed GetCatalogInfoForProductAsync call, whether it succeeded,
        ''' failed or was cancelled. The synchronous GetCatalogInfoForProduct never raises it. Every
        ''' other Completed event below pairs with its own Async methods in the same way.
        ''' </summary>
        Public Event GetCatalogInfoForProductCompleted As GetCatalogInfoForProductCompletedEventHandler

        Public Event GetETicketInfoForProductCompleted As GetETicketInfoForProductCompletedEventHandler

        Public Event GetContractorsCompleted As GetContractorsCompletedEventHandler

        Public Event GetContractorCompleted As GetContractorCompletedEventHandler

        Public Event GetAccessLocationsOfContractorCompleted As GetAccessLocationsOfContractorCompletedEventHandler

        Public Event GetCatalogCompleted As GetCatalogCompletedEventHandler

        Public Event GetCatalogWithAllProductsCompleted As GetCatalogWithAllProductsCompletedEventHandler

        Public Event GetCatalogInfosCompleted As GetCatalogInfosCompletedEventHandler

        Public Event GetProductsCompleted As GetProductsCompletedEventHandler

        Public Event GetProductCompleted As GetProductCompletedEventHandler

        ''' <summary>
        ''' For this event, element 0 of the Results array passed to its arguments is a TaxModel
        ''' array, not a response wrapper, matching what GetTaxModels returns.
        ''' </summary>
        Public Event GetTaxModelsCompleted As GetTaxModelsCompletedEventHandler

        Public Event GetTaxModelCompleted As GetTaxModelCompletedEventHandler

        Public Event GetPrintMasksCompleted As GetPrintMasksCompletedEventHandler

        Public Event GetPrintMaskCompleted As GetPrintMaskCompletedEventHandler

        Public Event GetTicketMediasCompleted As GetTicketMediasCompletedEventHandler

        Public Event GetTicketMediaCompleted As GetTicketMediaCompletedEventHandler

        Public Event GetAttributeTypesCompleted As GetAttributeTypesCompletedEventHandler

        Public Event GetAttributeTypeCompleted As GetAttributeTypeCompletedEventHandler

        Public Event GetTimePeriodsCompleted As GetTimePeriodsCompletedEventHandler

        Public Event GetTimePeriodCompleted As GetTimePeriodCompletedEventHandler

        Public Event GetConsumerCategoriesCompleted As GetConsumerCategoriesCompletedEventHandler

        Public Event GetConsumerCategoryCompleted As GetConsumerCategoryCompletedEventHandler

        Public Event GetProductCategoriesCompleted As GetProductCategoriesCompletedEventHandler

        Public Event GetProductCategoryCompleted As GetProductCategoryCompletedEventHandler

        Public Event GetValidityCategoriesCompleted As GetValidityCategoriesCompletedEventHandler

        Public Event GetValidityCategoryCompleted As GetValidityCategoryCompletedEventHandler

        ''' <summary>
        ''' Handlers for this and the other Completed events run through the synchronization context
        ''' that was current when the Async call started. In a UI application that is the UI thread,
        ''' so handlers can touch controls directly.
        ''' </summary>
        Public Event CalculatePriceCompleted As CalculatePriceCompletedEventHandler

        ''' <summary>
        ''' Element 0 of the Results array handed to this event's arguments is a
        ''' CalculatedProductPrice array, matching the synchronous CalculatePrices.
        ''' </summary>
        Public Event CalculatePricesCompleted As CalculatePricesCompletedEventHandler

        Public Event CalculateTaxedProductPriceCompleted As CalculateTaxedProductPriceCompletedEventHandler

        Public Event GetCatalogVersionCompleted As GetCatalogVersionCompletedEventHandler

        Public Event GetPriceCategoriesCompleted As GetPriceCategoriesCompletedEventHandler

        Public Event GetPriceCategoryCompleted As GetPriceCategoryCompletedEventHandler

        Public Event GetPriceListsCompleted As GetPriceListsCompletedEventHandler

        Public Event GetPriceListCompleted As GetPriceListCompletedEventHandler

        Public Event GetContractorSystemAvailabilityStatusCompleted As GetContractorSystemAvailabilityStatusCompletedEventHandler

        Public Event GetIdentificationTypesCompleted As GetIdentificationTypesCompletedEventHandler

        ''' <summary>
        ''' Element 0 of the results carried by this event is a SupportedGenericIdentificationType
        ''' array rather than a response object.
        ''' </summary>
        Public Event GetSupportedGenericIdentificationTypesCompleted As GetSupportedGenericIdentificationTypesCompletedEventHandler

        ''' <summary>
        ''' Element 0 of the results carried by this event is a ProductData array, the same shape
        ''' GetProductsWithPrices returns.
        ''' </summary>
        Public Event GetProductsWithPricesCompleted As GetProductsWithPricesCompletedEventHandler

        ''' <summary>
        ''' Carries a ProductData array, the same element type as GetProductsWithPricesCompleted.
        ''' One handler body can process either event's result.
        ''' </summary>
        Public Event GetProductsWithPricesI18nCompleted As GetProductsWithPricesI18nCompletedEventHandler

        Public Event GetProductGroupsCompleted As GetProductGroupsCompletedEventHandler

        Public Event GetDynamicPricingRuleCompleted As GetDynamicPricingRuleCompletedEventHandler

        ''' <summary>
        ''' Element 0 of the results carried by this event is a PropertyValue array.
        ''' </summary>
        Public Event GetTicketDefinitionMandatoryDataCompleted As GetTicketDefinitionMandatoryDataCompletedEventHandler

        Public Event GetVersionCompleted As GetVersionCompletedEventHandler

        ''' <summary>
        ''' Element 0 of the results carried by this event is a TicketMediaProductAssignment array.
        ''' </summary>
        Public Event GetTicketMediaProductAssignmentsCompleted As GetTicketMediaProductAssignmentsCompletedEventHandler

        ''' <summary>
        ''' SoapHeader attaches AuthenticationHeaderValue to this call. By the attribute's default
        ''' direction the header goes out with the request only, so a header in the reply is not
        ''' copied back. The action string is sent as the SOAPAction HTTP header. Literal use writes
        ''' the body as plain schema XML, and Bare style makes the request object itself the body
        ''' element instead of wrapping it in an element named after the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getCatalogInfoForProductIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetCatalogInfoForProduct(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetCatalogInfoForProductRequest As GetCatalogInfoForProductRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCatalogInfoForProductResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetCatalogInfoForProductResponse
            ' Invoke blocks the calling thread until the reply arrives. A SOAP fault from the
            ' service surfaces as SoapException, and a connection or HTTP failure as WebException;
            ' neither is caught here, so both reach the caller.
            Dim results() As Object = Me.Invoke("GetCatalogInfoForProduct", New Object() {GetCatalogInfoForProductRequest})
            ' Index 0 of the result array is the deserialized return value. CType checks the
            ' runtime type and throws InvalidCastException if the reply produced something else.
            Return CType(results(0),GetCatalogInfoForProductResponse)
        End Function

        ''' <summary>
        ''' Passes Nothing as userState. The caller is left with no distinct object to match in the
        ''' event's UserState or to hand to CancelAsync for this call.
        ''' </summary>
        Public Overloads Sub GetCatalogInfoForProductAsync(ByVal GetCatalogInfoForProductRequest As GetCatalogInfoForProductRequest)
            Me.GetCatalogInfoForProductAsync(GetCatalogInfoForProductRequest, Nothing)
        End Sub

        ''' <summary>
        ''' Starts the call and returns without waiting. userState comes back unchanged in the
        ''' completed event's UserState, and CancelAsync uses it to find this pending call.
        ''' </summary>
        Public Overloads Sub GetCatalogInfoForProductAsync(ByVal GetCatalogInfoForProductRequest As GetCatalogInfoForProductRequest, ByVal userState As Object)
            ' The delegate is built once and then kept in the field, so repeated calls reuse the
            ' same instance.
            If (Me.GetCatalogInfoForProductOperationCompleted Is Nothing) Then
                Me.GetCatalogInfoForProductOperationCompleted = AddressOf Me.OnGetCatalogInfoForProductOperationCompleted
            End If
            ' InvokeAsync sends the request in the background. When the reply, a failure or a
            ' cancellation is known, the base class posts the delegate with an
            ' InvokeCompletedEventArgs to the synchronization context captured here.
            Me.InvokeAsync("GetCatalogInfoForProduct", New Object() {GetCatalogInfoForProductRequest}, Me.GetCatalogInfoForProductOperationCompleted, userState)
        End Sub

        ''' <summary>
        ''' Receives that InvokeCompletedEventArgs as Object and converts it into this operation's
        ''' typed event arguments.
        ''' </summary>
        Private Sub OnGetCatalogInfoForProductOperationCompleted(ByVal arg As Object)
            ' GetCatalogInfoForProductCompletedEvent is the hidden field VB creates behind the
            ' event, and it is Nothing when no handler is attached. In that case the outcome is
            ' dropped without building any arguments, so a handler must be attached before the
            ' call finishes or the result is lost.
            If (Not (Me.GetCatalogInfoForProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on as they arrived. When
                ' Error is set or Cancelled is True the results cannot be relied on, so handlers
                ' need to check those two first.
                RaiseEvent GetCatalogInfoForProductCompleted(Me, New GetCatalogInfoForProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same shape as GetCatalogInfoForProduct: one request in, one response wrapper out, with
        ''' the authentication header attached. The action text, including the lowercase first
        ''' letter of its last segment and the trailing In, is sent exactly as written, so editing
        ''' it changes what the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getETicketInfoForProductIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetETicketInfoForProduct(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetETicketInfoForProductRequest As GetETicketInfoForProductRequest) As <System.Xml.Serialization.XmlElementAttribute("GetETicketInfoForProductResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetETicketInfoForProductResponse
            ' The request is serialized during this blocking call. Changes the caller makes to the
            ' request object after the method returns cannot affect what was sent.
            Dim results() As Object = Me.Invoke("GetETicketInfoForProduct", New Object() {GetETicketInfoForProductRequest})
            Return CType(results(0),GetETicketInfoForProductResponse)
        End Function

        ''' <summary>
        ''' Calls started through this overload report Nothing as UserState in
        ''' GetETicketInfoForProductCompleted.
        ''' </summary>
        Public Overloads Sub GetETicketInfoForProductAsync(ByVal GetETicketInfoForProductRequest As GetETicketInfoForProductRequest)
            Me.GetETicketInfoForProductAsync(GetETicketInfoForProductRequest, Nothing)
        End Sub

        Public Overloads Sub GetETicketInfoForProductAsync(ByVal GetETicketInfoForProductRequest As GetETicketInfoForProductRequest, ByVal userState As Object)
            If (Me.GetETicketInfoForProductOperationCompleted Is Nothing) Then
                Me.GetETicketInfoForProductOperationCompleted = AddressOf Me.OnGetETicketInfoForProductOperationCompleted
            End If
            ' Completion goes to OnGetETicketInfoForProductOperationCompleted.
            ' GetETicketInfoForProductCompleted is therefore the only place the reply to this call
            ' can be read, because the Sub returns nothing.
            Me.InvokeAsync("GetETicketInfoForProduct", New Object() {GetETicketInfoForProductRequest}, Me.GetETicketInfoForProductOperationCompleted, userState)
        End Sub

        Private Sub OnGetETicketInfoForProductOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetETicketInfoForProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetETicketInfoForProductCompleted(Me, New GetETicketInfoForProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a GetContractorsResponse object even though the operation name is plural. Unlike
        ''' GetTaxModels further down, the reply is not unwrapped into an array, so callers reach
        ''' its contents through that object's members.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getContractorsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContractors(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetContractorsRequest As GetContractorsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContractorsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetContractorsResponse
            ' The base class finds the SOAP attributes by the method name in the first argument.
            ' If GetContractors is renamed, this string must change with it, or the call cannot
            ' find its metadata.
            Dim results() As Object = Me.Invoke("GetContractors", New Object() {GetContractorsRequest})
            Return CType(results(0),GetContractorsResponse)
        End Function

        Public Overloads Sub GetContractorsAsync(ByVal GetContractorsRequest As GetContractorsRequest)
            Me.GetContractorsAsync(GetContractorsRequest, Nothing)
        End Sub

        Public Overloads Sub GetContractorsAsync(ByVal GetContractorsRequest As GetContractorsRequest, ByVal userState As Object)
            If (Me.GetContractorsOperationCompleted Is Nothing) Then
                Me.GetContractorsOperationCompleted = AddressOf Me.OnGetContractorsOperationCompleted
            End If
            ' Each operation has its own completion delegate and event. A GetContractorsAsync and
            ' a GetContractorAsync running at the same time therefore never report through each
            ' other's event.
            Me.InvokeAsync("GetContractors", New Object() {GetContractorsRequest}, Me.GetContractorsOperationCompleted, userState)
        End Sub

        Private Sub OnGetContractorsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContractorsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContractorsCompleted(Me, New GetContractorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Singular counterpart of GetContractors, with its own request and response types. The two
        ''' share only the client instance: its URL, credentials, timeout and authentication header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getContractorIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContractor(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetContractorRequest As GetContractorRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContractorResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetContractorResponse
            Dim results() As Object = Me.Invoke("GetContractor", New Object() {GetContractorRequest})
            ' With Option Strict Off the compiler does not flag a wrong target type, so a mismatch
            ' shows only at run time. The response type in the return attribute and the one in
            ' this cast must be kept the same.
            Return CType(results(0),GetContractorResponse)
        End Function

        Public Overloads Sub GetContractorAsync(ByVal GetContractorRequest As GetContractorRequest)
            Me.GetContractorAsync(GetContractorRequest, Nothing)
        End Sub

        ''' <summary>
        ''' userState may be any object, including Nothing. Reusing one token for several
        ''' overlapping calls makes their completions indistinguishable in the event.
        ''' </summary>
        Public Overloads Sub GetContractorAsync(ByVal GetContractorRequest As GetContractorRequest, ByVal userState As Object)
            If (Me.GetContractorOperationCompleted Is Nothing) Then
                Me.GetContractorOperationCompleted = AddressOf Me.OnGetContractorOperationCompleted
            End If
            Me.InvokeAsync("GetContractor", New Object() {GetContractorRequest}, Me.GetContractorOperationCompleted, userState)
        End Sub

        Private Sub OnGetContractorOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContractorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContractorCompleted(Me, New GetContractorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The request and reply elements belong to the messages namespace given on the parameter
        ''' and return value. That namespace differs from the one that starts the action string and
        ''' appears in the class binding. The XmlSerializer matches reply elements by both name and
        ''' namespace, so both must agree with the service's XML.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getAccessLocationsOfContractorIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetAccessLocationsOfContractor(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetAccessLocationsOfContractorRequest As GetAccessLocationsOfContractorRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAccessLocationsOfContractorResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetAccessLocationsOfContractorResponse
            Dim results() As Object = Me.Invoke("GetAccessLocationsOfContractor", New Object() {GetAccessLocationsOfContractorRequest})
            Return CType(results(0),GetAccessLocationsOfContractorResponse)
        End Function

        Public Overloads Sub GetAccessLocationsOfContractorAsync(ByVal GetAccessLocationsOfContractorRequest As GetAccessLocationsOfContractorRequest)
            Me.GetAccessLocationsOfContractorAsync(GetAccessLocationsOfContractorRequest, Nothing)
        End Sub

        Public Overloads Sub GetAccessLocationsOfContractorAsync(ByVal GetAccessLocationsOfContractorRequest As GetAccessLocationsOfContractorRequest, ByVal userState As Object)
            If (Me.GetAccessLocationsOfContractorOperationCompleted Is Nothing) Then
                Me.GetAccessLocationsOfContractorOperationCompleted = AddressOf Me.OnGetAccessLocationsOfContractorOperationCompleted
            End If
            Me.InvokeAsync("GetAccessLocationsOfContractor", New Object() {GetAccessLocationsOfContractorRequest}, Me.GetAccessLocationsOfContractorOperationCompleted, userState)
        End Sub

        Private Sub OnGetAccessLocationsOfContractorOperationCompleted(ByVal arg As Object)
            ' If a handler is attached only after this callback has run, the check here saw
            ' Nothing and the outcome is gone. Nothing keeps the result for later retrieval.
            If (Not (Me.GetAccessLocationsOfContractorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAccessLocationsOfContractorCompleted(Me, New GetAccessLocationsOfContractorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Synchronous GetCatalog holds the calling thread for the whole round trip. Called on a UI
        ''' thread, it freezes the interface until the reply or a failure arrives; GetCatalogAsync
        ''' avoids that.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getCatalogIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetCatalog(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetCatalogRequest As GetCatalogRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCatalogResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetCatalogResponse
            Dim results() As Object = Me.Invoke("GetCatalog", New Object() {GetCatalogRequest})
            Return CType(results(0),GetCatalogResponse)
        End Function

        Public Overloads Sub GetCatalogAsync(ByVal GetCatalogRequest As GetCatalogRequest)
            Me.GetCatalogAsync(GetCatalogRequest, Nothing)
        End Sub

        Public Overloads Sub GetCatalogAsync(ByVal GetCatalogRequest As GetCatalogRequest, ByVal userState As Object)
            If (Me.GetCatalogOperationCompleted Is Nothing) Then
                Me.GetCatalogOperationCompleted = AddressOf Me.OnGetCatalogOperationCompleted
            End If
            ' Several GetCatalogAsync calls may be pending at once. Their GetCatalogCompleted
            ' events arrive in the order the replies finish, which need not match the order the
            ' calls started, so UserState is how each event is paired with its request.
            Me.InvokeAsync("GetCatalog", New Object() {GetCatalogRequest}, Me.GetCatalogOperationCompleted, userState)
        End Sub

        Private Sub OnGetCatalogOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A new GetCatalogCompletedEventArgs is created for each completion. A handler can
                ' keep a reference to it without a later call replacing its contents.
                RaiseEvent GetCatalogCompleted(Me, New GetCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' As with every synchronous method here, the base Timeout applies to the whole exchange.
        ''' It is 100,000 milliseconds unless changed on the client, and when it expires the call
        ''' ends in a WebException instead of a response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getCatalogWithAllProductsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetCatalogWithAllProducts(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetCatalogWithAllProductsRequest As GetCatalogWithAllProductsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCatalogWithAllProductsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetCatalogWithAllProductsResponse
            Dim results() As Object = Me.Invoke("GetCatalogWithAllProducts", New Object() {GetCatalogWithAllProductsRequest})
            Return CType(results(0),GetCatalogWithAllProductsResponse)
        End Function

        Public Overloads Sub GetCatalogWithAllProductsAsync(ByVal GetCatalogWithAllProductsRequest As GetCatalogWithAllProductsRequest)
            Me.GetCatalogWithAllProductsAsync(GetCatalogWithAllProductsRequest, Nothing)
        End Sub

        Public Overloads Sub GetCatalogWithAllProductsAsync(ByVal GetCatalogWithAllProductsRequest As GetCatalogWithAllProductsRequest, ByVal userState As Object)
            If (Me.GetCatalogWithAllProductsOperationCompleted Is Nothing) Then
                Me.GetCatalogWithAllProductsOperationCompleted = AddressOf Me.OnGetCatalogWithAllProductsOperationCompleted
            End If
            Me.InvokeAsync("GetCatalogWithAllProducts", New Object() {GetCatalogWithAllProductsRequest}, Me.GetCatalogWithAllProductsOperationCompleted, userState)
        End Sub

        Private Sub OnGetCatalogWithAllProductsOperationCompleted(ByVal arg As Object)
            ' Attaching the same handler twice makes it run twice per completion, because
            ' RaiseEvent calls every delegate in the event's invocation list.
            If (Not (Me.GetCatalogWithAllProductsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCatalogWithAllProductsCompleted(Me, New GetCatalogWithAllProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Separate from GetCatalogInfoForProduct, with a different request type, reply element and
        ''' completion event. The two are not interchangeable even though both return catalog-info
        ''' responses by name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getCatalogInfosIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetCatalogInfos(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetCatalogInfosRequest As GetCatalogInfosRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCatalogInfosResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetCatalogInfosResponse
            Dim results() As Object = Me.Invoke("GetCatalogInfos", New Object() {GetCatalogInfosRequest})
            Return CType(results(0),GetCatalogInfosResponse)
        End Function

        Public Overloads Sub GetCatalogInfosAsync(ByVal GetCatalogInfosRequest As GetCatalogInfosRequest)
            Me.GetCatalogInfosAsync(GetCatalogInfosRequest, Nothing)
        End Sub

        Public Overloads Sub GetCatalogInfosAsync(ByVal GetCatalogInfosRequest As GetCatalogInfosRequest, ByVal userState As Object)
            If (Me.GetCatalogInfosOperationCompleted Is Nothing) Then
                Me.GetCatalogInfosOperationCompleted = AddressOf Me.OnGetCatalogInfosOperationCompleted
            End If
            Me.InvokeAsync("GetCatalogInfos", New Object() {GetCatalogInfosRequest}, Me.GetCatalogInfosOperationCompleted, userState)
        End Sub

        Private Sub OnGetCatalogInfosOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCatalogInfosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' An exception thrown by a handler escapes RaiseEvent into whatever runs the
                ' posted callback, such as the synchronization context's message loop. It does not
                ' return to the code that called GetCatalogInfosAsync.
                RaiseEvent GetCatalogInfosCompleted(Me, New GetCatalogInfosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns the GetProductsResponse wrapper. Compare GetProductsWithPrices further down,
        ''' which returns ProductData items directly as an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getProductsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetProducts(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetProductsRequest As GetProductsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetProductsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetProductsResponse
            Dim results() As Object = Me.Invoke("GetProducts", New Object() {GetProductsRequest})
            Return CType(results(0),GetProductsResponse)
        End Function

        Public Overloads Sub GetProductsAsync(ByVal GetProductsRequest As GetProductsRequest)
            Me.GetProductsAsync(GetProductsRequest, Nothing)
        End Sub

        ''' <summary>
        ''' Starting a second GetProductsAsync before the first finishes does not cancel or replace
        ''' the first. Both calls run, and each raises GetProductsCompleted once.
        ''' </summary>
        Public Overloads Sub GetProductsAsync(ByVal GetProductsRequest As GetProductsRequest, ByVal userState As Object)
            If (Me.GetProductsOperationCompleted Is Nothing) Then
                Me.GetProductsOperationCompleted = AddressOf Me.OnGetProductsOperationCompleted
            End If
            Me.InvokeAsync("GetProducts", New Object() {GetProductsRequest}, Me.GetProductsOperationCompleted, userState)
        End Sub

        Private Sub OnGetProductsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductsCompleted(Me, New GetProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Single-item lookup returning the GetProductResponse wrapper. Whatever identifies the
        ''' item travels inside GetProductRequest; this method adds nothing to the message except
        ''' the header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getProductIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetProduct(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetProductRequest As GetProductRequest) As <System.Xml.Serialization.XmlElementAttribute("GetProductResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetProductResponse
            Dim results() As Object = Me.Invoke("GetProduct", New Object() {GetProductRequest})
            Return CType(results(0),GetProductResponse)
        End Function

        Public Overloads Sub GetProductAsync(ByVal GetProductRequest As GetProductRequest)
            Me.GetProductAsync(GetProductRequest, Nothing)
        End Sub

        ''' <summary>
        ''' Passing a distinct userState lets a later CancelAsync with that same object abort this
        ''' call. GetProductCompleted still fires for it, with Cancelled set to True.
        ''' </summary>
        Public Overloads Sub GetProductAsync(ByVal GetProductRequest As GetProductRequest, ByVal userState As Object)
            If (Me.GetProductOperationCompleted Is Nothing) Then
                Me.GetProductOperationCompleted = AddressOf Me.OnGetProductOperationCompleted
            End If
            Me.InvokeAsync("GetProduct", New Object() {GetProductRequest}, Me.GetProductOperationCompleted, userState)
        End Sub

        Private Sub OnGetProductOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductCompleted(Me, New GetProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The reply is read as an XML array rather than a wrapper object. XmlArray names the
        ''' container element GetTaxModelsResponse in the messages namespace, and XmlArrayItem
        ''' requires each child element to be named TaxModels, with each one deserialized as one
        ''' TaxModel. Changing either string changes which elements are recognised.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getTaxModelsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTaxModels(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetTaxModelsRequest As GetTaxModelsRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetTaxModelsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs"),  _
            System.Xml.Serialization.XmlArrayItemAttribute("TaxModels")> TaxModel()
            Dim results() As Object = Me.Invoke("GetTaxModels", New Object() {GetTaxModelsRequest})
            ' The serializer already built the array from the container element, so the cast is
            ' straight to TaxModel() and callers get an array, not a response object.
            Return CType(results(0),TaxModel())
        End Function

        Public Overloads Sub GetTaxModelsAsync(ByVal GetTaxModelsRequest As GetTaxModelsRequest)
            Me.GetTaxModelsAsync(GetTaxModelsRequest, Nothing)
        End Sub

        Public Overloads Sub GetTaxModelsAsync(ByVal GetTaxModelsRequest As GetTaxModelsRequest, ByVal userState As Object)
            If (Me.GetTaxModelsOperationCompleted Is Nothing) Then
                Me.GetTaxModelsOperationCompleted = AddressOf Me.OnGetTaxModelsOperationCompleted
            End If
            Me.InvokeAsync("GetTaxModels", New Object() {GetTaxModelsRequest}, Me.GetTaxModelsOperationCompleted, userState)
        End Sub

        Private Sub OnGetTaxModelsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTaxModelsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Element 0 of invokeArgs.Results is that TaxModel array, passed to
                ' GetTaxModelsCompletedEventArgs unchanged.
                RaiseEvent GetTaxModelsCompleted(Me, New GetTaxModelsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Singular partner of GetTaxModels. Unlike it, this returns a GetTaxModelResponse wrapper
        ''' rather than a bare TaxModel.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getTaxModelIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTaxModel(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetTaxModelRequest As GetTaxModelRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTaxModelResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetTaxModelResponse
            Dim results() As Object = Me.Invoke("GetTaxModel", New Object() {GetTaxModelRequest})
            Return CType(results(0),GetTaxModelResponse)
        End Function

        Public Overloads Sub GetTaxModelAsync(ByVal GetTaxModelRequest As GetTaxModelRequest)
            Me.GetTaxModelAsync(GetTaxModelRequest, Nothing)
        End Sub

        Public Overloads Sub GetTaxModelAsync(ByVal GetTaxModelRequest As GetTaxModelRequest, ByVal userState As Object)
            If (Me.GetTaxModelOperationCompleted Is Nothing) Then
                Me.GetTaxModelOperationCompleted = AddressOf Me.OnGetTaxModelOperationCompleted
            End If
            Me.InvokeAsync("GetTaxModel", New Object() {GetTaxModelRequest}, Me.GetTaxModelOperationCompleted, userState)
        End Sub

        Private Sub OnGetTaxModelOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTaxModelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTaxModelCompleted(Me, New GetTaxModelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' A plural lookup answered by one GetPrintMasksResponse element rather than an XML array.
        ''' That is why the return attribute here is XmlElement, not the XmlArray used by
        ''' GetTaxModels.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getPrintMasksIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPrintMasks(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetPrintMasksRequest As GetPrintMasksRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPrintMasksResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetPrintMasksResponse
            Dim results() As Object = Me.Invoke("GetPrintMasks", New Object() {GetPrintMasksRequest})
            Return CType(results(0),GetPrintMasksResponse)
        End Function

        Public Overloads Sub GetPrintMasksAsync(ByVal GetPrintMasksRequest As GetPrintMasksRequest)
            Me.GetPrintMasksAsync(GetPrintMasksRequest, Nothing)
        End Sub

        Public Overloads Sub GetPrintMasksAsync(ByVal GetPrintMasksRequest As GetPrintMasksRequest, ByVal userState As Object)
            If (Me.GetPrintMasksOperationCompleted Is Nothing) Then
                Me.GetPrintMasksOperationCompleted = AddressOf Me.OnGetPrintMasksOperationCompleted
            End If
            Me.InvokeAsync("GetPrintMasks", New Object() {GetPrintMasksRequest}, Me.GetPrintMasksOperationCompleted, userState)
        End Sub

        Private Sub OnGetPrintMasksOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPrintMasksCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPrintMasksCompleted(Me, New GetPrintMasksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' GetPrintMaskRequest is passed through unchanged, and only the authentication header is
        ''' added. Which mask comes back is decided entirely by the request's contents and the
        ''' server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getPrintMaskIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPrintMask(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetPrintMaskRequest As GetPrintMaskRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPrintMaskResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetPrintMaskResponse
            Dim results() As Object = Me.Invoke("GetPrintMask", New Object() {GetPrintMaskRequest})
            Return CType(results(0),GetPrintMaskResponse)
        End Function

        Public Overloads Sub GetPrintMaskAsync(ByVal GetPrintMaskRequest As GetPrintMaskRequest)
            Me.GetPrintMaskAsync(GetPrintMaskRequest, Nothing)
        End Sub

        Public Overloads Sub GetPrintMaskAsync(ByVal GetPrintMaskRequest As GetPrintMaskRequest, ByVal userState As Object)
            If (Me.GetPrintMaskOperationCompleted Is Nothing) Then
                Me.GetPrintMaskOperationCompleted = AddressOf Me.OnGetPrintMaskOperationCompleted
            End If
            Me.InvokeAsync("GetPrintMask", New Object() {GetPrintMaskRequest}, Me.GetPrintMaskOperationCompleted, userState)
        End Sub

        Private Sub OnGetPrintMaskOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPrintMaskCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPrintMaskCompleted(Me, New GetPrintMaskCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getTicketMediasIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTicketMedias(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetTicketMediasRequest As GetTicketMediasRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTicketMediasResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetTicketMediasResponse
            ' The operation name string and the method name use the same spelling,
            ' GetTicketMedias; the Invoke lookup depends on the two staying identical.
            Dim results() As Object = Me.Invoke("GetTicketMedias", New Object() {GetTicketMediasRequest})
            Return CType(results(0),GetTicketMediasResponse)
        End Function

        Public Overloads Sub GetTicketMediasAsync(ByVal GetTicketMediasRequest As GetTicketMediasRequest)
            Me.GetTicketMediasAsync(GetTicketMediasRequest, Nothing)
        End Sub

        Public Overloads Sub GetTicketMediasAsync(ByVal GetTicketMediasRequest As GetTicketMediasRequest, ByVal userState As Object)
            If (Me.GetTicketMediasOperationCompleted Is Nothing) Then
                Me.GetTicketMediasOperationCompleted = AddressOf Me.OnGetTicketMediasOperationCompleted
            End If
            Me.InvokeAsync("GetTicketMedias", New Object() {GetTicketMediasRequest}, Me.GetTicketMediasOperationCompleted, userState)
        End Sub

        Private Sub OnGetTicketMediasOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTicketMediasCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTicketMediasCompleted(Me, New GetTicketMediasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Singular ticket-media lookup with a wrapper response. The related
        ''' GetTicketMediaProductAssignments at the end of the class returns an array instead.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getTicketMediaIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTicketMedia(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetTicketMediaRequest As GetTicketMediaRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTicketMediaResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetTicketMediaResponse
            Dim results() As Object = Me.Invoke("GetTicketMedia", New Object() {GetTicketMediaRequest})
            Return CType(results(0),GetTicketMediaResponse)
        End Function

        Public Overloads Sub GetTicketMediaAsync(ByVal GetTicketMediaRequest As GetTicketMediaRequest)
            Me.GetTicketMediaAsync(GetTicketMediaRequest, Nothing)
        End Sub

        Public Overloads Sub GetTicketMediaAsync(ByVal GetTicketMediaRequest As GetTicketMediaRequest, ByVal userState As Object)
            If (Me.GetTicketMediaOperationCompleted Is Nothing) Then
                Me.GetTicketMediaOperationCompleted = AddressOf Me.OnGetTicketMediaOperationCompleted
            End If
            Me.InvokeAsync("GetTicketMedia", New Object() {GetTicketMediaRequest}, Me.GetTicketMediaOperationCompleted, userState)
        End Sub

        Private Sub OnGetTicketMediaOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTicketMediaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTicketMediaCompleted(Me, New GetTicketMediaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' With Bare style each parameter becomes its own body element. Adding a second parameter
        ''' to this method would put a second element into the SOAP body next to
        ''' GetAttributeTypesRequest.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getAttributeTypesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetAttributeTypes(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetAttributeTypesRequest As GetAttributeTypesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAttributeTypesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetAttributeTypesResponse
            Dim results() As Object = Me.Invoke("GetAttributeTypes", New Object() {GetAttributeTypesRequest})
            Return CType(results(0),GetAttributeTypesResponse)
        End Function

        Public Overloads Sub GetAttributeTypesAsync(ByVal GetAttributeTypesRequest As GetAttributeTypesRequest)
            Me.GetAttributeTypesAsync(GetAttributeTypesRequest, Nothing)
        End Sub

        Public Overloads Sub GetAttributeTypesAsync(ByVal GetAttributeTypesRequest As GetAttributeTypesRequest, ByVal userState As Object)
            If (Me.GetAttributeTypesOperationCompleted Is Nothing) Then
                Me.GetAttributeTypesOperationCompleted = AddressOf Me.OnGetAttributeTypesOperationCompleted
            End If
            Me.InvokeAsync("GetAttributeTypes", New Object() {GetAttributeTypesRequest}, Me.GetAttributeTypesOperationCompleted, userState)
        End Sub

        Private Sub OnGetAttributeTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAttributeTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAttributeTypesCompleted(Me, New GetAttributeTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The XmlSerializer writes only the public read/write members of GetAttributeTypeRequest,
        ''' so data the request type keeps in private fields is not sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getAttributeTypeIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetAttributeType(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetAttributeTypeRequest As GetAttributeTypeRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAttributeTypeResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetAttributeTypeResponse
            Dim results() As Object = Me.Invoke("GetAttributeType", New Object() {GetAttributeTypeRequest})
            Return CType(results(0),GetAttributeTypeResponse)
        End Function

        Public Overloads Sub GetAttributeTypeAsync(ByVal GetAttributeTypeRequest As GetAttributeTypeRequest)
            Me.GetAttributeTypeAsync(GetAttributeTypeRequest, Nothing)
        End Sub

        Public Overloads Sub GetAttributeTypeAsync(ByVal GetAttributeTypeRequest As GetAttributeTypeRequest, ByVal userState As Object)
            If (Me.GetAttributeTypeOperationCompleted Is Nothing) Then
                Me.GetAttributeTypeOperationCompleted = AddressOf Me.OnGetAttributeTypeOperationCompleted
            End If
            Me.InvokeAsync("GetAttributeType", New Object() {GetAttributeTypeRequest}, Me.GetAttributeTypeOperationCompleted, userState)
        End Sub

        Private Sub OnGetAttributeTypeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAttributeTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAttributeTypeCompleted(Me, New GetAttributeTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Literal use means the body follows the schema of the request and response types, without
        ''' SOAP-encoding type attributes. The reply is expected in that same plain form as the
        ''' GetTimePeriodsResponse element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getTimePeriodsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTimePeriods(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetTimePeriodsRequest As GetTimePeriodsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTimePeriodsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetTimePeriodsResponse
            Dim results() As Object = Me.Invoke("GetTimePeriods", New Object() {GetTimePeriodsRequest})
            Return CType(results(0),GetTimePeriodsResponse)
        End Function

        Public Overloads Sub GetTimePeriodsAsync(ByVal GetTimePeriodsRequest As GetTimePeriodsRequest)
            Me.GetTimePeriodsAsync(GetTimePeriodsRequest, Nothing)
        End Sub

        Public Overloads Sub GetTimePeriodsAsync(ByVal GetTimePeriodsRequest As GetTimePeriodsRequest, ByVal userState As Object)
            If (Me.GetTimePeriodsOperationCompleted Is Nothing) Then
                Me.GetTimePeriodsOperationCompleted = AddressOf Me.OnGetTimePeriodsOperationCompleted
            End If
            Me.InvokeAsync("GetTimePeriods", New Object() {GetTimePeriodsRequest}, Me.GetTimePeriodsOperationCompleted, userState)
        End Sub

        Private Sub OnGetTimePeriodsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTimePeriodsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTimePeriodsCompleted(Me, New GetTimePeriodsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Elements in the reply that GetTimePeriodResponse does not declare are skipped by the
        ''' XmlSerializer instead of raising an error. Declared elements missing from the reply
        ''' leave those members at their default values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getTimePeriodIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTimePeriod(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetTimePeriodRequest As GetTimePeriodRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTimePeriodResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetTimePeriodResponse
            Dim results() As Object = Me.Invoke("GetTimePeriod", New Object() {GetTimePeriodRequest})
            Return CType(results(0),GetTimePeriodResponse)
        End Function

        Public Overloads Sub GetTimePeriodAsync(ByVal GetTimePeriodRequest As GetTimePeriodRequest)
            Me.GetTimePeriodAsync(GetTimePeriodRequest, Nothing)
        End Sub

        Public Overloads Sub GetTimePeriodAsync(ByVal GetTimePeriodRequest As GetTimePeriodRequest, ByVal userState As Object)
            If (Me.GetTimePeriodOperationCompleted Is Nothing) Then
                Me.GetTimePeriodOperationCompleted = AddressOf Me.OnGetTimePeriodOperationCompleted
            End If
            Me.InvokeAsync("GetTimePeriod", New Object() {GetTimePeriodRequest}, Me.GetTimePeriodOperationCompleted, userState)
        End Sub

        Private Sub OnGetTimePeriodOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTimePeriodCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTimePeriodCompleted(Me, New GetTimePeriodCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Plural lookup returning a GetConsumerCategoriesResponse wrapper. The authentication
        ''' header and the current Url and credentials apply exactly as for every other operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getConsumerCategoriesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetConsumerCategories(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetConsumerCategoriesRequest As GetConsumerCategoriesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetConsumerCategoriesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetConsumerCategoriesResponse
            Dim results() As Object = Me.Invoke("GetConsumerCategories", New Object() {GetConsumerCategoriesRequest})
            Return CType(results(0),GetConsumerCategoriesResponse)
        End Function

        Public Overloads Sub GetConsumerCategoriesAsync(ByVal GetConsumerCategoriesRequest As GetConsumerCategoriesRequest)
            Me.GetConsumerCategoriesAsync(GetConsumerCategoriesRequest, Nothing)
        End Sub

        Public Overloads Sub GetConsumerCategoriesAsync(ByVal GetConsumerCategoriesRequest As GetConsumerCategoriesRequest, ByVal userState As Object)
            If (Me.GetConsumerCategoriesOperationCompleted Is Nothing) Then
                Me.GetConsumerCategoriesOperationCompleted = AddressOf Me.OnGetConsumerCategoriesOperationCompleted
            End If
            Me.InvokeAsync("GetConsumerCategories", New Object() {GetConsumerCategoriesRequest}, Me.GetConsumerCategoriesOperationCompleted, userState)
        End Sub

        Private Sub OnGetConsumerCategoriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumerCategoriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumerCategoriesCompleted(Me, New GetConsumerCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Singular counterpart of GetConsumerCategories, with its own request and response types
        ''' and its own completion event.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getConsumerCategoryIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetConsumerCategory(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetConsumerCategoryRequest As GetConsumerCategoryRequest) As <System.Xml.Serialization.XmlElementAttribute("GetConsumerCategoryResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetConsumerCategoryResponse
            Dim results() As Object = Me.Invoke("GetConsumerCategory", New Object() {GetConsumerCategoryRequest})
            Return CType(results(0),GetConsumerCategoryResponse)
        End Function

        Public Overloads Sub GetConsumerCategoryAsync(ByVal GetConsumerCategoryRequest As GetConsumerCategoryRequest)
            Me.GetConsumerCategoryAsync(GetConsumerCategoryRequest, Nothing)
        End Sub

        Public Overloads Sub GetConsumerCategoryAsync(ByVal GetConsumerCategoryRequest As GetConsumerCategoryRequest, ByVal userState As Object)
            If (Me.GetConsumerCategoryOperationCompleted Is Nothing) Then
                Me.GetConsumerCategoryOperationCompleted = AddressOf Me.OnGetConsumerCategoryOperationCompleted
            End If
            Me.InvokeAsync("GetConsumerCategory", New Object() {GetConsumerCategoryRequest}, Me.GetConsumerCategoryOperationCompleted, userState)
        End Sub

        Private Sub OnGetConsumerCategoryOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetConsumerCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetConsumerCategoryCompleted(Me, New GetConsumerCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The reply root must be named GetProductCategoriesResponse in the messages namespace for
        ''' the response object to be filled from it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getProductCategoriesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetProductCategories(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetProductCategoriesRequest As GetProductCategoriesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetProductCategoriesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetProductCategoriesResponse
            Dim results() As Object = Me.Invoke("GetProductCategories", New Object() {GetProductCategoriesRequest})
            Return CType(results(0),GetProductCategoriesResponse)
        End Function

        Public Overloads Sub GetProductCategoriesAsync(ByVal GetProductCategoriesRequest As GetProductCategoriesRequest)
            Me.GetProductCategoriesAsync(GetProductCategoriesRequest, Nothing)
        End Sub

        Public Overloads Sub GetProductCategoriesAsync(ByVal GetProductCategoriesRequest As GetProductCategoriesRequest, ByVal userState As Object)
            If (Me.GetProductCategoriesOperationCompleted Is Nothing) Then
                Me.GetProductCategoriesOperationCompleted = AddressOf Me.OnGetProductCategoriesOperationCompleted
            End If
            Me.InvokeAsync("GetProductCategories", New Object() {GetProductCategoriesRequest}, Me.GetProductCategoriesOperationCompleted, userState)
        End Sub

        Private Sub OnGetProductCategoriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductCategoriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductCategoriesCompleted(Me, New GetProductCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Single product category lookup returning a GetProductCategoryResponse wrapper. The
        ''' header value used is whatever AuthenticationHeaderValue holds when Invoke runs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getProductCategoryIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetProductCategory(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetProductCategoryRequest As GetProductCategoryRequest) As <System.Xml.Serialization.XmlElementAttribute("GetProductCategoryResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetProductCategoryResponse
            Dim results() As Object = Me.Invoke("GetProductCategory", New Object() {GetProductCategoryRequest})
            Return CType(results(0),GetProductCategoryResponse)
        End Function

        Public Overloads Sub GetProductCategoryAsync(ByVal GetProductCategoryRequest As GetProductCategoryRequest)
            Me.GetProductCategoryAsync(GetProductCategoryRequest, Nothing)
        End Sub

        Public Overloads Sub GetProductCategoryAsync(ByVal GetProductCategoryRequest As GetProductCategoryRequest, ByVal userState As Object)
            If (Me.GetProductCategoryOperationCompleted Is Nothing) Then
                Me.GetProductCategoryOperationCompleted = AddressOf Me.OnGetProductCategoryOperationCompleted
            End If
            Me.InvokeAsync("GetProductCategory", New Object() {GetProductCategoryRequest}, Me.GetProductCategoryOperationCompleted, userState)
        End Sub

        Private Sub OnGetProductCategoryOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductCategoryCompleted(Me, New GetProductCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Plural validity-category lookup with a wrapper reply. Its async completion is reported
        ''' only through GetValidityCategoriesCompleted.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getValidityCategoriesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetValidityCategories(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetValidityCategoriesRequest As GetValidityCategoriesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetValidityCategoriesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetValidityCategoriesResponse
            Dim results() As Object = Me.Invoke("GetValidityCategories", New Object() {GetValidityCategoriesRequest})
            Return CType(results(0),GetValidityCategoriesResponse)
        End Function

        Public Overloads Sub GetValidityCategoriesAsync(ByVal GetValidityCategoriesRequest As GetValidityCategoriesRequest)
            Me.GetValidityCategoriesAsync(GetValidityCategoriesRequest, Nothing)
        End Sub

        Public Overloads Sub GetValidityCategoriesAsync(ByVal GetValidityCategoriesRequest As GetValidityCategoriesRequest, ByVal userState As Object)
            If (Me.GetValidityCategoriesOperationCompleted Is Nothing) Then
                Me.GetValidityCategoriesOperationCompleted = AddressOf Me.OnGetValidityCategoriesOperationCompleted
            End If
            Me.InvokeAsync("GetValidityCategories", New Object() {GetValidityCategoriesRequest}, Me.GetValidityCategoriesOperationCompleted, userState)
        End Sub

        Private Sub OnGetValidityCategoriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetValidityCategoriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetValidityCategoriesCompleted(Me, New GetValidityCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Singular counterpart of GetValidityCategories. A call through GetValidityCategoryAsync
        ''' raises GetValidityCategoryCompleted and nothing else.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getValidityCategoryIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetValidityCategory(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetValidityCategoryRequest As GetValidityCategoryRequest) As <System.Xml.Serialization.XmlElementAttribute("GetValidityCategoryResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetValidityCategoryResponse
            Dim results() As Object = Me.Invoke("GetValidityCategory", New Object() {GetValidityCategoryRequest})
            Return CType(results(0),GetValidityCategoryResponse)
        End Function

        Public Overloads Sub GetValidityCategoryAsync(ByVal GetValidityCategoryRequest As GetValidityCategoryRequest)
            Me.GetValidityCategoryAsync(GetValidityCategoryRequest, Nothing)
        End Sub

        Public Overloads Sub GetValidityCategoryAsync(ByVal GetValidityCategoryRequest As GetValidityCategoryRequest, ByVal userState As Object)
            If (Me.GetValidityCategoryOperationCompleted Is Nothing) Then
                Me.GetValidityCategoryOperationCompleted = AddressOf Me.OnGetValidityCategoryOperationCompleted
            End If
            Me.InvokeAsync("GetValidityCategory", New Object() {GetValidityCategoryRequest}, Me.GetValidityCategoryOperationCompleted, userState)
        End Sub

        Private Sub OnGetValidityCategoryOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetValidityCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetValidityCategoryCompleted(Me, New GetValidityCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Sends one CalculatePriceRequest and returns a CalculatePriceResponse wrapper. Any
        ''' pricing arithmetic happens on the server, and this client neither checks nor adjusts the
        ''' values it returns.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:calculatePriceIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CalculatePrice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal CalculatePriceRequest As CalculatePriceRequest) As <System.Xml.Serialization.XmlElementAttribute("CalculatePriceResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> CalculatePriceResponse
            Dim results() As Object = Me.Invoke("CalculatePrice", New Object() {CalculatePriceRequest})
            Return CType(results(0),CalculatePriceResponse)
        End Function

        Public Overloads Sub CalculatePriceAsync(ByVal CalculatePriceRequest As CalculatePriceRequest)
            Me.CalculatePriceAsync(CalculatePriceRequest, Nothing)
        End Sub

        Public Overloads Sub CalculatePriceAsync(ByVal CalculatePriceRequest As CalculatePriceRequest, ByVal userState As Object)
            If (Me.CalculatePriceOperationCompleted Is Nothing) Then
                Me.CalculatePriceOperationCompleted = AddressOf Me.OnCalculatePriceOperationCompleted
            End If
            Me.InvokeAsync("CalculatePrice", New Object() {CalculatePriceRequest}, Me.CalculatePriceOperationCompleted, userState)
        End Sub

        Private Sub OnCalculatePriceOperationCompleted(ByVal arg As Object)
            If (Not (Me.CalculatePriceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CalculatePriceCompleted(Me, New CalculatePriceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The reply is read as an XML array. The container element is CalculatePricesResponse and
        ''' each item element is CalculatedProductPrices, each deserialized as one
        ''' CalculatedProductPrice. IsNullable False means items are not expected as nil elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:calculatePricesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CalculatePrices(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal CalculatePricesRequest As CalculatePricesRequest) As <System.Xml.Serialization.XmlArrayAttribute("CalculatePricesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs"),  _
            System.Xml.Serialization.XmlArrayItemAttribute("CalculatedProductPrices", IsNullable:=false)> CalculatedProductPrice()
            Dim results() As Object = Me.Invoke("CalculatePrices", New Object() {CalculatePricesRequest})
            ' Returns the array itself, so callers index CalculatedProductPrice items directly
            ' instead of reading a response property.
            Return CType(results(0),CalculatedProductPrice())
        End Function

        Public Overloads Sub CalculatePricesAsync(ByVal CalculatePricesRequest As CalculatePricesRequest)
            Me.CalculatePricesAsync(CalculatePricesRequest, Nothing)
        End Sub

        Public Overloads Sub CalculatePricesAsync(ByVal CalculatePricesRequest As CalculatePricesRequest, ByVal userState As Object)
            If (Me.CalculatePricesOperationCompleted Is Nothing) Then
                Me.CalculatePricesOperationCompleted = AddressOf Me.OnCalculatePricesOperationCompleted
            End If
            Me.InvokeAsync("CalculatePrices", New Object() {CalculatePricesRequest}, Me.CalculatePricesOperationCompleted, userState)
        End Sub

        Private Sub OnCalculatePricesOperationCompleted(ByVal arg As Object)
            If (Not (Me.CalculatePricesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CalculatePricesCompleted(Me, New CalculatePricesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Separate from CalculatePrice and CalculatePrices, with its own request type and a
        ''' CalculateTaxedProductPriceResponse wrapper; results of the three are not
        ''' interchangeable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:calculateTaxedProductPriceIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CalculateTaxedProductPrice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal CalculateTaxedProductPriceRequest As CalculateTaxedProductPriceRequest) As <System.Xml.Serialization.XmlElementAttribute("CalculateTaxedProductPriceResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> CalculateTaxedProductPriceResponse
            Dim results() As Object = Me.Invoke("CalculateTaxedProductPrice", New Object() {CalculateTaxedProductPriceRequest})
            Return CType(results(0),CalculateTaxedProductPriceResponse)
        End Function

        Public Overloads Sub CalculateTaxedProductPriceAsync(ByVal CalculateTaxedProductPriceRequest As CalculateTaxedProductPriceRequest)
            Me.CalculateTaxedProductPriceAsync(CalculateTaxedProductPriceRequest, Nothing)
        End Sub

        Public Overloads Sub CalculateTaxedProductPriceAsync(ByVal CalculateTaxedProductPriceRequest As CalculateTaxedProductPriceRequest, ByVal userState As Object)
            If (Me.CalculateTaxedProductPriceOperationCompleted Is Nothing) Then
                Me.CalculateTaxedProductPriceOperationCompleted = AddressOf Me.OnCalculateTaxedProductPriceOperationCompleted
            End If
            Me.InvokeAsync("CalculateTaxedProductPrice", New Object() {CalculateTaxedProductPriceRequest}, Me.CalculateTaxedProductPriceOperationCompleted, userState)
        End Sub

        Private Sub OnCalculateTaxedProductPriceOperationCompleted(ByVal arg As Object)
            If (Not (Me.CalculateTaxedProductPriceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CalculateTaxedProductPriceCompleted(Me, New CalculateTaxedProductPriceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' A separate operation from GetVersion near the end of the class, with its own request,
        ''' response and event. One cannot stand in for the other.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getCatalogVersionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetCatalogVersion(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetCatalogVersionRequest As GetCatalogVersionRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCatalogVersionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetCatalogVersionResponse
            Dim results() As Object = Me.Invoke("GetCatalogVersion", New Object() {GetCatalogVersionRequest})
            Return CType(results(0),GetCatalogVersionResponse)
        End Function

        Public Overloads Sub GetCatalogVersionAsync(ByVal GetCatalogVersionRequest As GetCatalogVersionRequest)
            Me.GetCatalogVersionAsync(GetCatalogVersionRequest, Nothing)
        End Sub

        Public Overloads Sub GetCatalogVersionAsync(ByVal GetCatalogVersionRequest As GetCatalogVersionRequest, ByVal userState As Object)
            If (Me.GetCatalogVersionOperationCompleted Is Nothing) Then
                Me.GetCatalogVersionOperationCompleted = AddressOf Me.OnGetCatalogVersionOperationCompleted
            End If
            Me.InvokeAsync("GetCatalogVersion", New Object() {GetCatalogVersionRequest}, Me.GetCatalogVersionOperationCompleted, userState)
        End Sub

        Private Sub OnGetCatalogVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCatalogVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCatalogVersionCompleted(Me, New GetCatalogVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Plural price-category lookup returning a GetPriceCategoriesResponse wrapper rather than
        ''' an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getPriceCategoriesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPriceCategories(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetPriceCategoriesRequest As GetPriceCategoriesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPriceCategoriesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetPriceCategoriesResponse
            Dim results() As Object = Me.Invoke("GetPriceCategories", New Object() {GetPriceCategoriesRequest})
            Return CType(results(0),GetPriceCategoriesResponse)
        End Function

        Public Overloads Sub GetPriceCategoriesAsync(ByVal GetPriceCategoriesRequest As GetPriceCategoriesRequest)
            Me.GetPriceCategoriesAsync(GetPriceCategoriesRequest, Nothing)
        End Sub

        Public Overloads Sub GetPriceCategoriesAsync(ByVal GetPriceCategoriesRequest As GetPriceCategoriesRequest, ByVal userState As Object)
            If (Me.GetPriceCategoriesOperationCompleted Is Nothing) Then
                Me.GetPriceCategoriesOperationCompleted = AddressOf Me.OnGetPriceCategoriesOperationCompleted
            End If
            Me.InvokeAsync("GetPriceCategories", New Object() {GetPriceCategoriesRequest}, Me.GetPriceCategoriesOperationCompleted, userState)
        End Sub

        Private Sub OnGetPriceCategoriesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPriceCategoriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPriceCategoriesCompleted(Me, New GetPriceCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Singular counterpart of GetPriceCategories, reporting async completion only through
        ''' GetPriceCategoryCompleted.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getPriceCategoryIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPriceCategory(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetPriceCategoryRequest As GetPriceCategoryRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPriceCategoryResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetPriceCategoryResponse
            Dim results() As Object = Me.Invoke("GetPriceCategory", New Object() {GetPriceCategoryRequest})
            Return CType(results(0),GetPriceCategoryResponse)
        End Function

        Public Overloads Sub GetPriceCategoryAsync(ByVal GetPriceCategoryRequest As GetPriceCategoryRequest)
            Me.GetPriceCategoryAsync(GetPriceCategoryRequest, Nothing)
        End Sub

        Public Overloads Sub GetPriceCategoryAsync(ByVal GetPriceCategoryRequest As GetPriceCategoryRequest, ByVal userState As Object)
            If (Me.GetPriceCategoryOperationCompleted Is Nothing) Then
                Me.GetPriceCategoryOperationCompleted = AddressOf Me.OnGetPriceCategoryOperationCompleted
            End If
            Me.InvokeAsync("GetPriceCategory", New Object() {GetPriceCategoryRequest}, Me.GetPriceCategoryOperationCompleted, userState)
        End Sub

        Private Sub OnGetPriceCategoryOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPriceCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPriceCategoryCompleted(Me, New GetPriceCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Plural price-list lookup with a GetPriceListsResponse wrapper reply; its contents are
        ''' reached through that object's members.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getPriceListsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPriceLists(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetPriceListsRequest As GetPriceListsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPriceListsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetPriceListsResponse
            Dim results() As Object = Me.Invoke("GetPriceLists", New Object() {GetPriceListsRequest})
            Return CType(results(0),GetPriceListsResponse)
        End Function

        Public Overloads Sub GetPriceListsAsync(ByVal GetPriceListsRequest As GetPriceListsRequest)
            Me.GetPriceListsAsync(GetPriceListsRequest, Nothing)
        End Sub

        Public Overloads Sub GetPriceListsAsync(ByVal GetPriceListsRequest As GetPriceListsRequest, ByVal userState As Object)
            If (Me.GetPriceListsOperationCompleted Is Nothing) Then
                Me.GetPriceListsOperationCompleted = AddressOf Me.OnGetPriceListsOperationCompleted
            End If
            Me.InvokeAsync("GetPriceLists", New Object() {GetPriceListsRequest}, Me.GetPriceListsOperationCompleted, userState)
        End Sub

        Private Sub OnGetPriceListsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPriceListsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPriceListsCompleted(Me, New GetPriceListsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Singular price-list lookup. Like every blocking method here, it throws rather than
        ''' returning Nothing when the exchange fails.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getPriceListIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPriceList(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetPriceListRequest As GetPriceListRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPriceListResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetPriceListResponse
            Dim results() As Object = Me.Invoke("GetPriceList", New Object() {GetPriceListRequest})
            Return CType(results(0),GetPriceListResponse)
        End Function

        Public Overloads Sub GetPriceListAsync(ByVal GetPriceListRequest As GetPriceListRequest)
            Me.GetPriceListAsync(GetPriceListRequest, Nothing)
        End Sub

        Public Overloads Sub GetPriceListAsync(ByVal GetPriceListRequest As GetPriceListRequest, ByVal userState As Object)
            If (Me.GetPriceListOperationCompleted Is Nothing) Then
                Me.GetPriceListOperationCompleted = AddressOf Me.OnGetPriceListOperationCompleted
            End If
            Me.InvokeAsync("GetPriceList", New Object() {GetPriceListRequest}, Me.GetPriceListOperationCompleted, userState)
        End Sub

        Private Sub OnGetPriceListOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPriceListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPriceListCompleted(Me, New GetPriceListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' If the endpoint cannot be reached, Invoke throws a WebException instead of returning a
        ''' response. A status value can only come from a reply that actually arrives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getContractorSystemAvailabilityStatusIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContractorSystemAvailabilityStatus(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetContractorSystemAvailabilityStatusRequest As GetContractorSystemAvailabilityStatusRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContractorSystemAvailabilityStatusResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetContractorSystemAvailabilityStatusResponse
            Dim results() As Object = Me.Invoke("GetContractorSystemAvailabilityStatus", New Object() {GetContractorSystemAvailabilityStatusRequest})
            Return CType(results(0),GetContractorSystemAvailabilityStatusResponse)
        End Function

        Public Overloads Sub GetContractorSystemAvailabilityStatusAsync(ByVal GetContractorSystemAvailabilityStatusRequest As GetContractorSystemAvailabilityStatusRequest)
            Me.GetContractorSystemAvailabilityStatusAsync(GetContractorSystemAvailabilityStatusRequest, Nothing)
        End Sub

        Public Overloads Sub GetContractorSystemAvailabilityStatusAsync(ByVal GetContractorSystemAvailabilityStatusRequest As GetContractorSystemAvailabilityStatusRequest, ByVal userState As Object)
            If (Me.GetContractorSystemAvailabilityStatusOperationCompleted Is Nothing) Then
                Me.GetContractorSystemAvailabilityStatusOperationCompleted = AddressOf Me.OnGetContractorSystemAvailabilityStatusOperationCompleted
            End If
            Me.InvokeAsync("GetContractorSystemAvailabilityStatus", New Object() {GetContractorSystemAvailabilityStatusRequest}, Me.GetContractorSystemAvailabilityStatusOperationCompleted, userState)
        End Sub

        Private Sub OnGetContractorSystemAvailabilityStatusOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContractorSystemAvailabilityStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContractorSystemAvailabilityStatusCompleted(Me, New GetContractorSystemAvailabilityStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Returns a GetIdentificationTypesResponse wrapper, while
        ''' GetSupportedGenericIdentificationTypes below returns its items as a bare array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getIdentificationTypesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetIdentificationTypes(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetIdentificationTypesRequest As GetIdentificationTypesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetIdentificationTypesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetIdentificationTypesResponse
            Dim results() As Object = Me.Invoke("GetIdentificationTypes", New Object() {GetIdentificationTypesRequest})
            Return CType(results(0),GetIdentificationTypesResponse)
        End Function

        Public Overloads Sub GetIdentificationTypesAsync(ByVal GetIdentificationTypesRequest As GetIdentificationTypesRequest)
            Me.GetIdentificationTypesAsync(GetIdentificationTypesRequest, Nothing)
        End Sub

        Public Overloads Sub GetIdentificationTypesAsync(ByVal GetIdentificationTypesRequest As GetIdentificationTypesRequest, ByVal userState As Object)
            If (Me.GetIdentificationTypesOperationCompleted Is Nothing) Then
                Me.GetIdentificationTypesOperationCompleted = AddressOf Me.OnGetIdentificationTypesOperationCompleted
            End If
            Me.InvokeAsync("GetIdentificationTypes", New Object() {GetIdentificationTypesRequest}, Me.GetIdentificationTypesOperationCompleted, userState)
        End Sub

        Private Sub OnGetIdentificationTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetIdentificationTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetIdentificationTypesCompleted(Me, New GetIdentificationTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The last segment of this action starts with a capital G, unlike the lowercase form of
        ''' the earlier operations, and it is sent as written. The reply is an XML array: container
        ''' GetSupportedGenericIdentificationTypesResponse, item elements named
        ''' SupportedGenericIdentificationTypes, with IsNullable False for the items.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:GetSupportedGenericIdentificationTypesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetSupportedGenericIdentificationTypes(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetSupportedGenericIdentificationTypesRequest As GetSupportedGenericIdentificationTypesRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetSupportedGenericIdentificationTypesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs"),  _
            System.Xml.Serialization.XmlArrayItemAttribute("SupportedGenericIdentificationTypes", IsNullable:=false)> SupportedGenericIdentificationType()
            Dim results() As Object = Me.Invoke("GetSupportedGenericIdentificationTypes", New Object() {GetSupportedGenericIdentificationTypesRequest})
            ' The cast is to the array type, so an empty container gives callers an array rather
            ' than a response object to unwrap.
            Return CType(results(0),SupportedGenericIdentificationType())
        End Function

        Public Overloads Sub GetSupportedGenericIdentificationTypesAsync(ByVal GetSupportedGenericIdentificationTypesRequest As GetSupportedGenericIdentificationTypesRequest)
            Me.GetSupportedGenericIdentificationTypesAsync(GetSupportedGenericIdentificationTypesRequest, Nothing)
        End Sub

        Public Overloads Sub GetSupportedGenericIdentificationTypesAsync(ByVal GetSupportedGenericIdentificationTypesRequest As GetSupportedGenericIdentificationTypesRequest, ByVal userState As Object)
            If (Me.GetSupportedGenericIdentificationTypesOperationCompleted Is Nothing) Then
                Me.GetSupportedGenericIdentificationTypesOperationCompleted = AddressOf Me.OnGetSupportedGenericIdentificationTypesOperationCompleted
            End If
            Me.InvokeAsync("GetSupportedGenericIdentificationTypes", New Object() {GetSupportedGenericIdentificationTypesRequest}, Me.GetSupportedGenericIdentificationTypesOperationCompleted, userState)
        End Sub

        Private Sub OnGetSupportedGenericIdentificationTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSupportedGenericIdentificationTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSupportedGenericIdentificationTypesCompleted(Me, New GetSupportedGenericIdentificationTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' XmlArrayItem gives no element name, so each item is read under the default element name,
        ''' which is the type name ProductData. The container element is
        ''' GetProductsWithPricesResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getProductsWithPricesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetProductsWithPrices(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetProductsWithPricesRequest As GetProductsWithPricesRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetProductsWithPricesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs"),  _
            System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ProductData()
            Dim results() As Object = Me.Invoke("GetProductsWithPrices", New Object() {GetProductsWithPricesRequest})
            ' Returns ProductData items directly. Callers do not go through a wrapper as they do
            ' with GetProducts.
            Return CType(results(0),ProductData())
        End Function

        Public Overloads Sub GetProductsWithPricesAsync(ByVal GetProductsWithPricesRequest As GetProductsWithPricesRequest)
            Me.GetProductsWithPricesAsync(GetProductsWithPricesRequest, Nothing)
        End Sub

        Public Overloads Sub GetProductsWithPricesAsync(ByVal GetProductsWithPricesRequest As GetProductsWithPricesRequest, ByVal userState As Object)
            If (Me.GetProductsWithPricesOperationCompleted Is Nothing) Then
                Me.GetProductsWithPricesOperationCompleted = AddressOf Me.OnGetProductsWithPricesOperationCompleted
            End If
            Me.InvokeAsync("GetProductsWithPrices", New Object() {GetProductsWithPricesRequest}, Me.GetProductsWithPricesOperationCompleted, userState)
        End Sub

        Private Sub OnGetProductsWithPricesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductsWithPricesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductsWithPricesCompleted(Me, New GetProductsWithPricesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Same item type and array reading as GetProductsWithPrices; only the request type, the
        ''' action and the container element name GetProductsWithPricesI18nResponse differ. Code
        ''' that consumes ProductData arrays can take either result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getProductsWithPricesI18nIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetProductsWithPricesI18n(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetProductsWithPricesI18nRequest As GetProductsWithPricesI18nRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetProductsWithPricesI18nResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs"),  _
            System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ProductData()
            Dim results() As Object = Me.Invoke("GetProductsWithPricesI18n", New Object() {GetProductsWithPricesI18nRequest})
            Return CType(results(0),ProductData())
        End Function

        Public Overloads Sub GetProductsWithPricesI18nAsync(ByVal GetProductsWithPricesI18nRequest As GetProductsWithPricesI18nRequest)
            Me.GetProductsWithPricesI18nAsync(GetProductsWithPricesI18nRequest, Nothing)
        End Sub

        Public Overloads Sub GetProductsWithPricesI18nAsync(ByVal GetProductsWithPricesI18nRequest As GetProductsWithPricesI18nRequest, ByVal userState As Object)
            If (Me.GetProductsWithPricesI18nOperationCompleted Is Nothing) Then
                Me.GetProductsWithPricesI18nOperationCompleted = AddressOf Me.OnGetProductsWithPricesI18nOperationCompleted
            End If
            Me.InvokeAsync("GetProductsWithPricesI18n", New Object() {GetProductsWithPricesI18nRequest}, Me.GetProductsWithPricesI18nOperationCompleted, userState)
        End Sub

        Private Sub OnGetProductsWithPricesI18nOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductsWithPricesI18nCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductsWithPricesI18nCompleted(Me, New GetProductsWithPricesI18nCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' This action also starts its last segment with a capital G and is sent verbatim. The
        ''' reply is a GetProductGroupsResponse wrapper, not an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:GetProductGroupsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetProductGroups(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetProductGroupsRequest As GetProductGroupsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetProductGroupsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetProductGroupsResponse
            Dim results() As Object = Me.Invoke("GetProductGroups", New Object() {GetProductGroupsRequest})
            Return CType(results(0),GetProductGroupsResponse)
        End Function

        Public Overloads Sub GetProductGroupsAsync(ByVal GetProductGroupsRequest As GetProductGroupsRequest)
            Me.GetProductGroupsAsync(GetProductGroupsRequest, Nothing)
        End Sub

        Public Overloads Sub GetProductGroupsAsync(ByVal GetProductGroupsRequest As GetProductGroupsRequest, ByVal userState As Object)
            If (Me.GetProductGroupsOperationCompleted Is Nothing) Then
                Me.GetProductGroupsOperationCompleted = AddressOf Me.OnGetProductGroupsOperationCompleted
            End If
            Me.InvokeAsync("GetProductGroups", New Object() {GetProductGroupsRequest}, Me.GetProductGroupsOperationCompleted, userState)
        End Sub

        Private Sub OnGetProductGroupsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetProductGroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetProductGroupsCompleted(Me, New GetProductGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Capital-G action like GetProductGroups, with a single GetDynamicPricingRuleResponse
        ''' wrapper as the result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:GetDynamicPricingRuleIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetDynamicPricingRule(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetDynamicPricingRuleRequest As GetDynamicPricingRuleRequest) As <System.Xml.Serialization.XmlElementAttribute("GetDynamicPricingRuleResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetDynamicPricingRuleResponse
            Dim results() As Object = Me.Invoke("GetDynamicPricingRule", New Object() {GetDynamicPricingRuleRequest})
            Return CType(results(0),GetDynamicPricingRuleResponse)
        End Function

        Public Overloads Sub GetDynamicPricingRuleAsync(ByVal GetDynamicPricingRuleRequest As GetDynamicPricingRuleRequest)
            Me.GetDynamicPricingRuleAsync(GetDynamicPricingRuleRequest, Nothing)
        End Sub

        Public Overloads Sub GetDynamicPricingRuleAsync(ByVal GetDynamicPricingRuleRequest As GetDynamicPricingRuleRequest, ByVal userState As Object)
            If (Me.GetDynamicPricingRuleOperationCompleted Is Nothing) Then
                Me.GetDynamicPricingRuleOperationCompleted = AddressOf Me.OnGetDynamicPricingRuleOperationCompleted
            End If
            Me.InvokeAsync("GetDynamicPricingRule", New Object() {GetDynamicPricingRuleRequest}, Me.GetDynamicPricingRuleOperationCompleted, userState)
        End Sub

        Private Sub OnGetDynamicPricingRuleOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDynamicPricingRuleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDynamicPricingRuleCompleted(Me, New GetDynamicPricingRuleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The reply is an XML array under GetTicketDefinitionMandatoryDataResponse. Each item
        ''' element is named MandatoryData and deserialized as a PropertyValue, and IsNullable False
        ''' applies to the items.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:GetTicketDefinitionMandatoryDataIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTicketDefinitionMandatoryData(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetTicketDefinitionMandatoryDataRequest As GetTicketDefinitionMandatoryDataRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetTicketDefinitionMandatoryDataResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs"),  _
            System.Xml.Serialization.XmlArrayItemAttribute("MandatoryData", IsNullable:=false)> PropertyValue()
            Dim results() As Object = Me.Invoke("GetTicketDefinitionMandatoryData", New Object() {GetTicketDefinitionMandatoryDataRequest})
            ' Callers receive the PropertyValue array directly; no wrapper sits around it.
            Return CType(results(0),PropertyValue())
        End Function

        Public Overloads Sub GetTicketDefinitionMandatoryDataAsync(ByVal GetTicketDefinitionMandatoryDataRequest As GetTicketDefinitionMandatoryDataRequest)
            Me.GetTicketDefinitionMandatoryDataAsync(GetTicketDefinitionMandatoryDataRequest, Nothing)
        End Sub

        Public Overloads Sub GetTicketDefinitionMandatoryDataAsync(ByVal GetTicketDefinitionMandatoryDataRequest As GetTicketDefinitionMandatoryDataRequest, ByVal userState As Object)
            If (Me.GetTicketDefinitionMandatoryDataOperationCompleted Is Nothing) Then
                Me.GetTicketDefinitionMandatoryDataOperationCompleted = AddressOf Me.OnGetTicketDefinitionMandatoryDataOperationCompleted
            End If
            Me.InvokeAsync("GetTicketDefinitionMandatoryData", New Object() {GetTicketDefinitionMandatoryDataRequest}, Me.GetTicketDefinitionMandatoryDataOperationCompleted, userState)
        End Sub

        Private Sub OnGetTicketDefinitionMandatoryDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTicketDefinitionMandatoryDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTicketDefinitionMandatoryDataCompleted(Me, New GetTicketDefinitionMandatoryDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Asks the service for a GetVersionResponse through the same header and document settings
        ''' as the rest. It is distinct from GetCatalogVersion.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getVersionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetVersion(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetVersionRequest As GetVersionRequest) As <System.Xml.Serialization.XmlElementAttribute("GetVersionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> GetVersionResponse
            Dim results() As Object = Me.Invoke("GetVersion", New Object() {GetVersionRequest})
            Return CType(results(0),GetVersionResponse)
        End Function

        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest)
            Me.GetVersionAsync(GetVersionRequest, Nothing)
        End Sub

        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest, ByVal userState As Object)
            If (Me.GetVersionOperationCompleted Is Nothing) Then
                Me.GetVersionOperationCompleted = AddressOf Me.OnGetVersionOperationCompleted
            End If
            Me.InvokeAsync("GetVersion", New Object() {GetVersionRequest}, Me.GetVersionOperationCompleted, userState)
        End Sub

        Private Sub OnGetVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVersionCompleted(Me, New GetVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' The SOAPAction here does not take the form used by the other operations, which is the
        ''' service namespace, the operation name, then In; it is sent exactly as written. The reply
        ''' is an XML array under GetTicketMediaProductAssignmentsResponse, with items under the
        ''' default name TicketMediaProductAssignment.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/GetTicketMediaProductAssignments", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTicketMediaProductAssignments(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")> ByVal GetTicketMediaProductAssignmentsRequest As GetTicketMediaProductAssignmentsRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetTicketMediaProductAssignmentsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs"),  _
            System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> TicketMediaProductAssignment()
            Dim results() As Object = Me.Invoke("GetTicketMediaProductAssignments", New Object() {GetTicketMediaProductAssignmentsRequest})
            ' Returns TicketMediaProductAssignment items as an array, like the other
            ' array-returning operations.
            Return CType(results(0),TicketMediaProductAssignment())
        End Function

        Public Overloads Sub GetTicketMediaProductAssignmentsAsync(ByVal GetTicketMediaProductAssignmentsRequest As GetTicketMediaProductAssignmentsRequest)
            Me.GetTicketMediaProductAssignmentsAsync(GetTicketMediaProductAssignmentsRequest, Nothing)
        End Sub

        Public Overloads Sub GetTicketMediaProductAssignmentsAsync(ByVal GetTicketMediaProductAssignmentsRequest As GetTicketMediaProductAssignmentsRequest, ByVal userState As Object)
            If (Me.GetTicketMediaProductAssignmentsOperationCompleted Is Nothing) Then
                Me.GetTicketMediaProductAssignmentsOperationCompleted = AddressOf Me.OnGetTicketMediaProductAssignmentsOperationCompleted
            End If
            Me.InvokeAsync("GetTicketMediaProductAssignments", New Object() {GetTicketMediaProductAssignmentsRequest}, Me.GetTicketMediaProductAssignmentsOperationCompleted, userState)
        End Sub

        Private Sub OnGetTicketMediaProductAssignmentsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTicketMediaProductAssignmentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTicketMediaProductAssignmentsCompleted(Me, New GetTicketMediaProductAssignmentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        ''' <summary>
        ''' Shadows hides every base overload named CancelAsync, and this one forwards to the base.
        ''' The base aborts the pending call registered under userState; that call's Completed event
        ''' still fires, with Cancelled True, if a handler is attached.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub

        ''' <summary>
        ''' Decides whether an endpoint counts as local for the credential rule: host localhost in
        ''' any letter case and a port of 1024 or higher. Both the constructor and the Url setter
        ''' call it.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Returns False before any parsing when there is no URL, which is how the
            ' constructor's first Url assignment passes while the base URL is still unset.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed address makes the Uri constructor throw UriFormatException.
            ' That exception leaves through the Url setter or the constructor, whichever made the
            ' call.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Examples: localhost with port 8080 gives True. Localhost on port 80 or 443 gives
            ' False because both are below 1024. A loopback IP literal with port 8080 gives False
            ' because only the host name text is compared. With no port written, Uri uses the
            ' scheme's default port.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class

End Namespace
