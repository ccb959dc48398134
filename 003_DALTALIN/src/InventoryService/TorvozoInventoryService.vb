' Wraps the remote inventory SOAP service in a client proxy built on SoapHttpClientProtocol. Each
' remote operation has three parts. A blocking method hands its single request object to the base
' class's Invoke and casts the first result. Two ...Async overloads start the same call through
' InvokeAsync. A private On...OperationCompleted callback turns the base class's completion data
' into a typed ...Completed event. Every operation sends whatever the AuthenticationHeaderValue
' property holds as a SOAP header, so callers set it before calling. The endpoint comes from
' application settings in the constructor, and the shadowed Url and UseDefaultCredentials
' properties share a private flag that decides when default credentials may be switched off
' automatically.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace InventoryService
    
    ''' <summary>
    ''' WebServiceBinding names the binding and XML namespace that the operation attributes below
    ''' belong to. XmlInclude registers BaseAttribute with the XML serializer so instances of it can
    ''' be read and written where a more general type is declared. DebuggerStepThrough makes the
    ''' debugger step over these members instead of into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Torvozo.InventoryService", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventoryws"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseAttribute))>  _
    Public Class TorvozoInventoryService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for the SOAP authentication header. It is held per proxy instance and read
        ''' by every operation, because each one carries a SoapHeader attribute naming the
        ''' AuthenticationHeaderValue property.
        ''' </summary>
        Private authenticationHeaderValueField As AuthenticationHeader
        
        ''' <summary>
        ''' Each ...OperationCompleted field stays Nothing until the matching ...Async method runs
        ''' for the first time. After that it holds the delegate to the private completion handler,
        ''' and every later asynchronous call of that operation reuses it.
        ''' </summary>
        Private GetCatalogInfoForProductOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContractorsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContractorOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCatalogOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetCatalogInfosOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTaxRatesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTaxRateOperationCompleted As System.Threading.SendOrPostCallback
        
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
        
        Private GetCatalogVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPriceCategoriesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPriceCategoryOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPriceListsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPriceListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContractorSystemAvailabilityStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetIdentificationTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductsWithPricesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetProductGroupsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Records whether default credentials have been decided on purpose. The non-local branch
        ''' of the constructor sets it, and so does any assignment through the shadowed
        ''' UseDefaultCredentials property. The Url setter only switches default credentials off
        ''' automatically while this flag is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first so the inherited Url and credential state exist
            ' before this constructor reads and changes them.
            MyBase.New
            ' The endpoint is read from the application settings entry with this exact name.
            ' Assigning through Me.Url runs the shadowed setter below, which reads the base URL
            ' before replacing it. At this point the flag is still False.
            Me.Url = My.MySettings.Default.DALTALIN_InventoryService_Torvozo_InventoryService
            ' A local endpoint here means host localhost on a port of 1024 or higher, as
            ' IsLocalFileSystemWebService decides. Only that case turns default credentials on.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed property, which also sets
                ' useDefaultCredentialsSetExplicitly to True. That is why the next line must come
                ' after it: reversed, the flag would end up True and the Url setter could never
                ' switch these credentials off again.
                Me.UseDefaultCredentials = true
                ' Leaving the flag False marks the credentials as chosen by the constructor rather
                ' than by the caller. A later move to a non-local URL may then reset them
                ' automatically.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local endpoint the flag becomes True at once. As a result, later Url
                ' assignments never touch UseDefaultCredentials, and the base class default stays
                ' in force until the caller sets it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The SoapHeader attributes on every operation refer to this property by the string
        ''' "AuthenticationHeaderValue". Renaming it without changing those strings would break how
        ''' the header is bound to the calls.
        ''' </summary>
        Public Property AuthenticationHeaderValue() As AuthenticationHeader
            Get
                ' Returns the stored header object itself, so changes a caller makes to it
                ' afterwards show up in later calls.
                Return Me.authenticationHeaderValueField
            End Get
            Set
                ' The value is read when an operation is sent. Assigning it between calls changes
                ' the header for calls made after the assignment.
                Me.authenticationHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows hides the base Url only when the proxy is used through this class's type. Code
        ''' holding the object as SoapHttpClientProtocol or a base type sets the base Url directly
        ''' and skips the credential logic below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: the constructor loaded a localhost URL on port 8080 and left the flag
                ' False. Setting a URL whose host is not localhost then meets all three tests, so
                ' default credentials are switched off. If the caller had set
                ' UseDefaultCredentials themselves, the second test fails and their choice is
                ' kept.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly instead of Me.UseDefaultCredentials,
                    ' so the explicit flag is not set by this automatic reset.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The new URL is stored only after the check, because the first test has to see
                ' the old value through MyBase.Url. A URL that the Uri constructor rejects throws
                ' inside the check, and in that case the URL is not changed.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so that any caller assignment can be recorded in
        ''' useDefaultCredentialsSetExplicitly. As with Url, the recording only happens when the
        ''' proxy is used through this class's type.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The value is applied to the base class first, so it is in force for the next
                ' request whatever happens to the flag.
                MyBase.UseDefaultCredentials = value
                ' Any assignment, even one that repeats the current value, counts as an explicit
                ' decision. After it, URL changes no longer reset the credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetCatalogInfoForProductCompleted As GetCatalogInfoForProductCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContractorsCompleted As GetContractorsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContractorCompleted As GetContractorCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCatalogCompleted As GetCatalogCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCatalogInfosCompleted As GetCatalogInfosCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProductsCompleted As GetProductsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProductCompleted As GetProductCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTaxRatesCompleted As GetTaxRatesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTaxRateCompleted As GetTaxRateCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPrintMasksCompleted As GetPrintMasksCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPrintMaskCompleted As GetPrintMaskCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTicketMediasCompleted As GetTicketMediasCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTicketMediaCompleted As GetTicketMediaCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAttributeTypesCompleted As GetAttributeTypesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetAttributeTypeCompleted As GetAttributeTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTimePeriodsCompleted As GetTimePeriodsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetTimePeriodCompleted As GetTimePeriodCompletedEventHandler
        
        '''<remarks/>
        Public Event GetConsumerCategoriesCompleted As GetConsumerCategoriesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetConsumerCategoryCompleted As GetConsumerCategoryCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProductCategoriesCompleted As GetProductCategoriesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProductCategoryCompleted As GetProductCategoryCompletedEventHandler
        
        '''<remarks/>
        Public Event GetValidityCategoriesCompleted As GetValidityCategoriesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetValidityCategoryCompleted As GetValidityCategoryCompletedEventHandler
        
        '''<remarks/>
        Public Event CalculatePriceCompleted As CalculatePriceCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCatalogVersionCompleted As GetCatalogVersionCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPriceCategoriesCompleted As GetPriceCategoriesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPriceCategoryCompleted As GetPriceCategoryCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPriceListsCompleted As GetPriceListsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPriceListCompleted As GetPriceListCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContractorSystemAvailabilityStatusCompleted As GetContractorSystemAvailabilityStatusCompletedEventHandler
        
        '''<remarks/>
        Public Event GetIdentificationTypesCompleted As GetIdentificationTypesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProductsWithPricesCompleted As GetProductsWithPricesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetProductGroupsCompleted As GetProductGroupsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetVersionCompleted As GetVersionCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getCatalogInfoForProduc"& _ 
            "tIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetCatalogInfoForProduct(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetCatalogInfoForProductRequest As GetCatalogInfoForProductRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCatalogInfoForProductResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetCatalogInfoForProductResponse
            ' The base class finds this method by the name string, reads its SOAP attributes and
            ' sends the request object as the bare body element, together with the authentication
            ' header. It then blocks until the reply is parsed. The attribute's action string is
            ' split over two lines and joined with &; the joined text is what gets sent.
            Dim results() As Object = Me.Invoke("GetCatalogInfoForProduct", New Object() {GetCatalogInfoForProductRequest})
            ' Index 0 holds the return value. The XmlElement attribute on the return type maps the
            ' response element to GetCatalogInfoForProductResponse, and CType then casts it to
            ' that type.
            Return CType(results(0),GetCatalogInfoForProductResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCatalogInfoForProductAsync(ByVal GetCatalogInfoForProductRequest As GetCatalogInfoForProductRequest)
            ' Passing Nothing as userState means this call carries no state object of its own, so
            ' a caller cannot later tell it apart through CancelAsync or through UserState in the
            ' event.
            Me.GetCatalogInfoForProductAsync(GetCatalogInfoForProductRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCatalogInfoForProductAsync(ByVal GetCatalogInfoForProductRequest As GetCatalogInfoForProductRequest, ByVal userState As Object)
            ' The completion delegate is created only on first use and then kept, so repeated
            ' asynchronous calls of this operation share one delegate instance.
            If (Me.GetCatalogInfoForProductOperationCompleted Is Nothing) Then
                Me.GetCatalogInfoForProductOperationCompleted = AddressOf Me.OnGetCatalogInfoForProductOperationCompleted
            End If
            ' InvokeAsync returns at once. When the exchange ends, the base class calls the cached
            ' delegate with an InvokeCompletedEventArgs through the synchronization context
            ' captured when the call began. A caller on a UI thread therefore gets the event back
            ' on that thread.
            Me.InvokeAsync("GetCatalogInfoForProduct", New Object() {GetCatalogInfoForProductRequest}, Me.GetCatalogInfoForProductOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCatalogInfoForProductOperationCompleted(ByVal arg As Object)
            ' This tests the delegate field that Visual Basic declares implicitly for the
            ' GetCatalogInfoForProductCompleted event. With no handler attached, no event
            ' arguments are built and the outcome, including any error, is dropped.
            If (Not (Me.GetCatalogInfoForProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. A failed call
                ' therefore reaches handlers through the Error value instead of as an exception
                ' thrown here.
                RaiseEvent GetCatalogInfoForProductCompleted(Me, New GetCatalogInfoForProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getContractorsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContractors(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetContractorsRequest As GetContractorsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContractorsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetContractorsResponse
            ' The name string must stay identical to this function's name, because the base class
            ' uses it to find the SOAP attributes and the parameter mapping. A SOAP fault from the
            ' service comes back as a SoapException thrown out of Invoke.
            Dim results() As Object = Me.Invoke("GetContractors", New Object() {GetContractorsRequest})
            ' CType on a reference type returns Nothing for Nothing, and throws
            ' InvalidCastException if the object is of another type.
            Return CType(results(0),GetContractorsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContractorsAsync(ByVal GetContractorsRequest As GetContractorsRequest)
            ' This overload only forwards with a Nothing state, so all behaviour lives in the
            ' two-argument overload below.
            Me.GetContractorsAsync(GetContractorsRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContractorsAsync(ByVal GetContractorsRequest As GetContractorsRequest, ByVal userState As Object)
            ' The check and the assignment run on the caller's thread before InvokeAsync, so the
            ' delegate handed to the base class is never Nothing.
            If (Me.GetContractorsOperationCompleted Is Nothing) Then
                Me.GetContractorsOperationCompleted = AddressOf Me.OnGetContractorsOperationCompleted
            End If
            ' The userState object travels with the pending call and comes back in the event
            ' arguments. When several calls are outstanding at once, each needs its own state
            ' object, because the base class tracks pending calls by it and CancelAsync matches on
            ' it.
            Me.InvokeAsync("GetContractors", New Object() {GetContractorsRequest}, Me.GetContractorsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetContractorsOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to GetContractorsCompleted, the completion data is dropped
            ' here.
            If (Not (Me.GetContractorsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives this proxy as the sender, plus a
                ' GetContractorsCompletedEventArgs built from the four values the base class
                ' reports.
                RaiseEvent GetContractorsCompleted(Me, New GetContractorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getContractorIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContractor(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetContractorRequest As GetContractorRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContractorResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetContractorResponse
            ' This call blocks the calling thread for the full round trip, so a UI thread waits
            ' until the reply arrives; GetContractorAsync below avoids that wait.
            Dim results() As Object = Me.Invoke("GetContractor", New Object() {GetContractorRequest})
            ' The response element was deserialized as GetContractorResponse according to the
            ' return-value attribute, and results(0) carries it.
            Return CType(results(0),GetContractorResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContractorAsync(ByVal GetContractorRequest As GetContractorRequest)
            Me.GetContractorAsync(GetContractorRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContractorAsync(ByVal GetContractorRequest As GetContractorRequest, ByVal userState As Object)
            ' Cached after the first asynchronous call. Later calls skip the AddressOf and hand
            ' over the same delegate.
            If (Me.GetContractorOperationCompleted Is Nothing) Then
                Me.GetContractorOperationCompleted = AddressOf Me.OnGetContractorOperationCompleted
            End If
            ' The request object is wrapped in a one-element array because the base class passes
            ' parameters positionally. The bare parameter style makes that single element the
            ' whole SOAP body.
            Me.InvokeAsync("GetContractor", New Object() {GetContractorRequest}, Me.GetContractorOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetContractorOperationCompleted(ByVal arg As Object)
            ' Testing the implicit GetContractorCompletedEvent field means an event with no
            ' handlers costs nothing more than this check.
            If (Not (Me.GetContractorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' arg is typed Object only because SendOrPostCallback demands it. The base class
                ' always supplies an InvokeCompletedEventArgs, which the CType above relies on.
                RaiseEvent GetContractorCompleted(Me, New GetContractorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getCatalogIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetCatalog(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetCatalogRequest As GetCatalogRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCatalogResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetCatalogResponse
            ' Serialization uses literal use with the bare style from the attribute above. The
            ' request object's XML shape therefore defines the body exactly, with no wrapper
            ' element named after the method.
            Dim results() As Object = Me.Invoke("GetCatalog", New Object() {GetCatalogRequest})
            ' The reply must deserialize to GetCatalogResponse. Another type in that slot would
            ' throw InvalidCastException here.
            Return CType(results(0),GetCatalogResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCatalogAsync(ByVal GetCatalogRequest As GetCatalogRequest)
            ' Convenience overload for callers that do not need to match results or cancel by
            ' state.
            Me.GetCatalogAsync(GetCatalogRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCatalogAsync(ByVal GetCatalogRequest As GetCatalogRequest, ByVal userState As Object)
            If (Me.GetCatalogOperationCompleted Is Nothing) Then
                Me.GetCatalogOperationCompleted = AddressOf Me.OnGetCatalogOperationCompleted
            End If
            ' InvokeAsync captures the current synchronization context before starting. The
            ' GetCatalogCompleted event is later raised in that context, not necessarily on the
            ' thread doing the network work.
            Me.InvokeAsync("GetCatalog", New Object() {GetCatalogRequest}, Me.GetCatalogOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCatalogOperationCompleted(ByVal arg As Object)
            ' No subscribers means no event arguments are built and the result is discarded.
            If (Not (Me.GetCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers should read Error and Cancelled before using the result carried in the
                ' event arguments.
                RaiseEvent GetCatalogCompleted(Me, New GetCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getCatalogInfosIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetCatalogInfos(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetCatalogInfosRequest As GetCatalogInfosRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCatalogInfosResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetCatalogInfosResponse
            ' Same blocking path as the other operations, keyed by the name "GetCatalogInfos". The
            ' string and the method name must change together.
            Dim results() As Object = Me.Invoke("GetCatalogInfos", New Object() {GetCatalogInfosRequest})
            ' Casts the single deserialized return value to the declared response type.
            Return CType(results(0),GetCatalogInfosResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCatalogInfosAsync(ByVal GetCatalogInfosRequest As GetCatalogInfosRequest)
            Me.GetCatalogInfosAsync(GetCatalogInfosRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCatalogInfosAsync(ByVal GetCatalogInfosRequest As GetCatalogInfosRequest, ByVal userState As Object)
            ' The delegate is built on demand and then reused for every later GetCatalogInfosAsync
            ' call on this proxy instance.
            If (Me.GetCatalogInfosOperationCompleted Is Nothing) Then
                Me.GetCatalogInfosOperationCompleted = AddressOf Me.OnGetCatalogInfosOperationCompleted
            End If
            ' Passes the request positionally, the cached callback and the caller's state object.
            ' The call is then pending until the callback runs.
            Me.InvokeAsync("GetCatalogInfos", New Object() {GetCatalogInfosRequest}, Me.GetCatalogInfosOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCatalogInfosOperationCompleted(ByVal arg As Object)
            ' The event's implicit backing field is Nothing until a handler is added with
            ' AddHandler or Handles.
            If (Not (Me.GetCatalogInfosCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four completion values are repackaged into the operation-specific
                ' GetCatalogInfosCompletedEventArgs for handlers of this event.
                RaiseEvent GetCatalogInfosCompleted(Me, New GetCatalogInfosCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getProductsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetProducts(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetProductsRequest As GetProductsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetProductsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetProductsResponse
            ' Sends GetProductsRequest with the authentication header and waits. A network failure
            ' or a SOAP fault is thrown from here instead of a result being returned.
            Dim results() As Object = Me.Invoke("GetProducts", New Object() {GetProductsRequest})
            ' The return-value attribute maps the response element to GetProductsResponse, and the
            ' cast unwraps it from the results array.
            Return CType(results(0),GetProductsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProductsAsync(ByVal GetProductsRequest As GetProductsRequest)
            ' Delegates to the two-argument overload with no user state.
            Me.GetProductsAsync(GetProductsRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProductsAsync(ByVal GetProductsRequest As GetProductsRequest, ByVal userState As Object)
            ' Lazily assigns the callback field for this operation. It stays assigned for the
            ' lifetime of the proxy instance.
            If (Me.GetProductsOperationCompleted Is Nothing) Then
                Me.GetProductsOperationCompleted = AddressOf Me.OnGetProductsOperationCompleted
            End If
            ' Queues the call and returns. The outcome arrives later through
            ' OnGetProductsOperationCompleted.
            Me.InvokeAsync("GetProducts", New Object() {GetProductsRequest}, Me.GetProductsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductsOperationCompleted(ByVal arg As Object)
            ' Completion with no subscribers to GetProductsCompleted is silently ignored.
            If (Not (Me.GetProductsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Sender is this proxy, so one handler attached to several proxies can tell them
                ' apart.
                RaiseEvent GetProductsCompleted(Me, New GetProductsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getProductIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetProduct(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetProductRequest As GetProductRequest) As <System.Xml.Serialization.XmlElementAttribute("GetProductResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetProductResponse
            ' The name string must match this function for the base class to find its SOAP
            ' attributes and serialize GetProductRequest correctly.
            Dim results() As Object = Me.Invoke("GetProduct", New Object() {GetProductRequest})
            ' Slot 0 of the returned array carries the response object.
            Return CType(results(0),GetProductResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProductAsync(ByVal GetProductRequest As GetProductRequest)
            ' With a Nothing state, UserState in the completion event arguments is also Nothing.
            Me.GetProductAsync(GetProductRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProductAsync(ByVal GetProductRequest As GetProductRequest, ByVal userState As Object)
            ' Built once per proxy instance, so calling GetProductAsync repeatedly does not
            ' allocate new delegates.
            If (Me.GetProductOperationCompleted Is Nothing) Then
                Me.GetProductOperationCompleted = AddressOf Me.OnGetProductOperationCompleted
            End If
            ' Returns at once. The result comes through the GetProductCompleted event, not through
            ' a return value.
            Me.InvokeAsync("GetProduct", New Object() {GetProductRequest}, Me.GetProductOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductOperationCompleted(ByVal arg As Object)
            ' The event's implicit delegate field is checked, so nothing happens when no one
            ' listens.
            If (Not (Me.GetProductCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps the base class's completion values in GetProductCompletedEventArgs and
                ' raises the event.
                RaiseEvent GetProductCompleted(Me, New GetProductCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getTaxRatesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTaxRates(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetTaxRatesRequest As GetTaxRatesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTaxRatesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetTaxRatesResponse
            ' Blocking call for the GetTaxRates operation. Its SOAP action string is taken from
            ' the attribute above and sent with the request.
            Dim results() As Object = Me.Invoke("GetTaxRates", New Object() {GetTaxRatesRequest})
            ' Casts the deserialized reply to GetTaxRatesResponse.
            Return CType(results(0),GetTaxRatesResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTaxRatesAsync(ByVal GetTaxRatesRequest As GetTaxRatesRequest)
            ' Forwards with Nothing as the state, which leaves no state object to cancel by.
            Me.GetTaxRatesAsync(GetTaxRatesRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTaxRatesAsync(ByVal GetTaxRatesRequest As GetTaxRatesRequest, ByVal userState As Object)
            ' First asynchronous use creates the completion delegate, and later calls reuse it.
            If (Me.GetTaxRatesOperationCompleted Is Nothing) Then
                Me.GetTaxRatesOperationCompleted = AddressOf Me.OnGetTaxRatesOperationCompleted
            End If
            ' The cached callback runs when the call finishes, fails or is cancelled, in the
            ' context captured here.
            Me.InvokeAsync("GetTaxRates", New Object() {GetTaxRatesRequest}, Me.GetTaxRatesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTaxRatesOperationCompleted(ByVal arg As Object)
            ' Skips the event when GetTaxRatesCompleted has no handlers.
            If (Not (Me.GetTaxRatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the base class's Results array through unchanged, together with the
                ' error, the cancellation flag and the caller's state.
                RaiseEvent GetTaxRatesCompleted(Me, New GetTaxRatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getTaxRateIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTaxRate(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetTaxRateRequest As GetTaxRateRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTaxRateResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetTaxRateResponse
            ' Sends GetTaxRateRequest as the whole SOAP body, because the parameter style is bare,
            ' and blocks for the reply.
            Dim results() As Object = Me.Invoke("GetTaxRate", New Object() {GetTaxRateRequest})
            ' Casts results(0) to the declared GetTaxRateResponse type.
            Return CType(results(0),GetTaxRateResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTaxRateAsync(ByVal GetTaxRateRequest As GetTaxRateRequest)
            Me.GetTaxRateAsync(GetTaxRateRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTaxRateAsync(ByVal GetTaxRateRequest As GetTaxRateRequest, ByVal userState As Object)
            ' Delegate creation is deferred until the first asynchronous call of this operation.
            If (Me.GetTaxRateOperationCompleted Is Nothing) Then
                Me.GetTaxRateOperationCompleted = AddressOf Me.OnGetTaxRateOperationCompleted
            End If
            ' The request goes out on a background path. The caller's thread continues at once.
            Me.InvokeAsync("GetTaxRate", New Object() {GetTaxRateRequest}, Me.GetTaxRateOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTaxRateOperationCompleted(ByVal arg As Object)
            ' Completion data is discarded when the GetTaxRateCompleted event has no subscribers.
            If (Not (Me.GetTaxRateCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives GetTaxRateCompletedEventArgs with the same four values the
                ' base class reported.
                RaiseEvent GetTaxRateCompleted(Me, New GetTaxRateCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getPrintMasksIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPrintMasks(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetPrintMasksRequest As GetPrintMasksRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPrintMasksResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetPrintMasksResponse
            ' The base class resolves "GetPrintMasks" to this method by name. Renaming one without
            ' the other makes the call fail at run time.
            Dim results() As Object = Me.Invoke("GetPrintMasks", New Object() {GetPrintMasksRequest})
            ' The reply object is cast from the first results slot.
            Return CType(results(0),GetPrintMasksResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPrintMasksAsync(ByVal GetPrintMasksRequest As GetPrintMasksRequest)
            ' Single-argument form that uses no state object.
            Me.GetPrintMasksAsync(GetPrintMasksRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPrintMasksAsync(ByVal GetPrintMasksRequest As GetPrintMasksRequest, ByVal userState As Object)
            ' The callback field for this operation is filled only once.
            If (Me.GetPrintMasksOperationCompleted Is Nothing) Then
                Me.GetPrintMasksOperationCompleted = AddressOf Me.OnGetPrintMasksOperationCompleted
            End If
            ' Starts the exchange and returns. Any failure is reported in the completion event
            ' rather than thrown here.
            Me.InvokeAsync("GetPrintMasks", New Object() {GetPrintMasksRequest}, Me.GetPrintMasksOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPrintMasksOperationCompleted(ByVal arg As Object)
            ' Testing the implicit event field avoids building arguments for nobody.
            If (Not (Me.GetPrintMasksCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The GetPrintMasksCompleted handlers run in the synchronization context captured
                ' when the call was started.
                RaiseEvent GetPrintMasksCompleted(Me, New GetPrintMasksCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getPrintMaskIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPrintMask(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetPrintMaskRequest As GetPrintMaskRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPrintMaskResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetPrintMaskResponse
            ' Synchronous request for one print mask. It carries the authentication header like
            ' every other operation.
            Dim results() As Object = Me.Invoke("GetPrintMask", New Object() {GetPrintMaskRequest})
            ' Index 0 of the results is cast to GetPrintMaskResponse.
            Return CType(results(0),GetPrintMaskResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPrintMaskAsync(ByVal GetPrintMaskRequest As GetPrintMaskRequest)
            ' Forwards with Nothing, so the call cannot be told apart by its state.
            Me.GetPrintMaskAsync(GetPrintMaskRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPrintMaskAsync(ByVal GetPrintMaskRequest As GetPrintMaskRequest, ByVal userState As Object)
            ' Caches the completion delegate on first use.
            If (Me.GetPrintMaskOperationCompleted Is Nothing) Then
                Me.GetPrintMaskOperationCompleted = AddressOf Me.OnGetPrintMaskOperationCompleted
            End If
            ' Queues the GetPrintMask call with the caller's state object, which is returned in
            ' the event arguments.
            Me.InvokeAsync("GetPrintMask", New Object() {GetPrintMaskRequest}, Me.GetPrintMaskOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPrintMaskOperationCompleted(ByVal arg As Object)
            ' Skips the event when no handler is attached.
            If (Not (Me.GetPrintMaskCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The error, if any, travels in the event arguments instead of being thrown on
                ' this thread.
                RaiseEvent GetPrintMaskCompleted(Me, New GetPrintMaskCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getTicketMediasIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTicketMedias(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetTicketMediasRequest As GetTicketMediasRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTicketMediasResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetTicketMediasResponse
            ' Blocking call that serializes GetTicketMediasRequest and waits for
            ' GetTicketMediasResponse.
            Dim results() As Object = Me.Invoke("GetTicketMedias", New Object() {GetTicketMediasRequest})
            ' The cast relies on the return-value attribute naming the response element.
            Return CType(results(0),GetTicketMediasResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTicketMediasAsync(ByVal GetTicketMediasRequest As GetTicketMediasRequest)
            ' Forwards to the state-taking overload with Nothing.
            Me.GetTicketMediasAsync(GetTicketMediasRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTicketMediasAsync(ByVal GetTicketMediasRequest As GetTicketMediasRequest, ByVal userState As Object)
            ' The delegate field stays Nothing until the first asynchronous call of this
            ' operation.
            If (Me.GetTicketMediasOperationCompleted Is Nothing) Then
                Me.GetTicketMediasOperationCompleted = AddressOf Me.OnGetTicketMediasOperationCompleted
            End If
            ' Begins the asynchronous exchange. The base class later calls the cached delegate.
            Me.InvokeAsync("GetTicketMedias", New Object() {GetTicketMediasRequest}, Me.GetTicketMediasOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTicketMediasOperationCompleted(ByVal arg As Object)
            ' Handlers may have been added or removed since the call started; only handlers
            ' present now receive the result.
            If (Not (Me.GetTicketMediasCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetTicketMediasCompleted with typed arguments built from the base class's
                ' completion values.
                RaiseEvent GetTicketMediasCompleted(Me, New GetTicketMediasCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getTicketMediaIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTicketMedia(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetTicketMediaRequest As GetTicketMediaRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTicketMediaResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetTicketMediaResponse
            ' The name string "GetTicketMedia" must match this function exactly. The similarly
            ' named plural operation has its own string and method.
            Dim results() As Object = Me.Invoke("GetTicketMedia", New Object() {GetTicketMediaRequest})
            ' Casts the returned object to GetTicketMediaResponse.
            Return CType(results(0),GetTicketMediaResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTicketMediaAsync(ByVal GetTicketMediaRequest As GetTicketMediaRequest)
            ' Convenience overload with no state.
            Me.GetTicketMediaAsync(GetTicketMediaRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTicketMediaAsync(ByVal GetTicketMediaRequest As GetTicketMediaRequest, ByVal userState As Object)
            ' Lazily stores the completion delegate for reuse.
            If (Me.GetTicketMediaOperationCompleted Is Nothing) Then
                Me.GetTicketMediaOperationCompleted = AddressOf Me.OnGetTicketMediaOperationCompleted
            End If
            ' Starts the call and returns immediately.
            Me.InvokeAsync("GetTicketMedia", New Object() {GetTicketMediaRequest}, Me.GetTicketMediaOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTicketMediaOperationCompleted(ByVal arg As Object)
            ' No subscriber means the completion is ignored.
            If (Not (Me.GetTicketMediaCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Repackages the completion values for the GetTicketMediaCompleted handlers.
                RaiseEvent GetTicketMediaCompleted(Me, New GetTicketMediaCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getAttributeTypesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetAttributeTypes(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetAttributeTypesRequest As GetAttributeTypesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAttributeTypesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetAttributeTypesResponse
            ' Sends GetAttributeTypesRequest under the authentication header and blocks until the
            ' response is parsed.
            Dim results() As Object = Me.Invoke("GetAttributeTypes", New Object() {GetAttributeTypesRequest})
            ' Unwraps the single return value from the results array.
            Return CType(results(0),GetAttributeTypesResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAttributeTypesAsync(ByVal GetAttributeTypesRequest As GetAttributeTypesRequest)
            ' Uses Nothing as the state object.
            Me.GetAttributeTypesAsync(GetAttributeTypesRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAttributeTypesAsync(ByVal GetAttributeTypesRequest As GetAttributeTypesRequest, ByVal userState As Object)
            ' First use creates the delegate, and later calls reuse it.
            If (Me.GetAttributeTypesOperationCompleted Is Nothing) Then
                Me.GetAttributeTypesOperationCompleted = AddressOf Me.OnGetAttributeTypesOperationCompleted
            End If
            ' The request array and the caller's state are handed to the base class, which owns
            ' the pending call until completion.
            Me.InvokeAsync("GetAttributeTypes", New Object() {GetAttributeTypesRequest}, Me.GetAttributeTypesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAttributeTypesOperationCompleted(ByVal arg As Object)
            ' Completion data is dropped if no one listens.
            If (Not (Me.GetAttributeTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get the proxy as sender and typed event arguments for this operation.
                RaiseEvent GetAttributeTypesCompleted(Me, New GetAttributeTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getAttributeTypeIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetAttributeType(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetAttributeTypeRequest As GetAttributeTypeRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAttributeTypeResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetAttributeTypeResponse
            ' Blocking call for a single attribute type. A SOAP fault surfaces as an exception
            ' from Invoke.
            Dim results() As Object = Me.Invoke("GetAttributeType", New Object() {GetAttributeTypeRequest})
            ' The reply is cast to GetAttributeTypeResponse.
            Return CType(results(0),GetAttributeTypeResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAttributeTypeAsync(ByVal GetAttributeTypeRequest As GetAttributeTypeRequest)
            ' Forwards without a state object.
            Me.GetAttributeTypeAsync(GetAttributeTypeRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAttributeTypeAsync(ByVal GetAttributeTypeRequest As GetAttributeTypeRequest, ByVal userState As Object)
            ' The callback field is filled on the first asynchronous call only.
            If (Me.GetAttributeTypeOperationCompleted Is Nothing) Then
                Me.GetAttributeTypeOperationCompleted = AddressOf Me.OnGetAttributeTypeOperationCompleted
            End If
            ' Returns at once. The result is delivered through GetAttributeTypeCompleted.
            Me.InvokeAsync("GetAttributeType", New Object() {GetAttributeTypeRequest}, Me.GetAttributeTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAttributeTypeOperationCompleted(ByVal arg As Object)
            ' Checks the event's implicit backing field before doing any work.
            If (Not (Me.GetAttributeTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The error, the cancellation flag and the user state pass through unchanged to
                ' the handlers.
                RaiseEvent GetAttributeTypeCompleted(Me, New GetAttributeTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getTimePeriodsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTimePeriods(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetTimePeriodsRequest As GetTimePeriodsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTimePeriodsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetTimePeriodsResponse
            ' Serializes GetTimePeriodsRequest as the bare body element and waits for the
            ' response.
            Dim results() As Object = Me.Invoke("GetTimePeriods", New Object() {GetTimePeriodsRequest})
            ' The first result is cast to the declared response type.
            Return CType(results(0),GetTimePeriodsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTimePeriodsAsync(ByVal GetTimePeriodsRequest As GetTimePeriodsRequest)
            ' Nothing as state means UserState will be Nothing in the event.
            Me.GetTimePeriodsAsync(GetTimePeriodsRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTimePeriodsAsync(ByVal GetTimePeriodsRequest As GetTimePeriodsRequest, ByVal userState As Object)
            ' The delegate is created once and kept for later calls.
            If (Me.GetTimePeriodsOperationCompleted Is Nothing) Then
                Me.GetTimePeriodsOperationCompleted = AddressOf Me.OnGetTimePeriodsOperationCompleted
            End If
            ' Starts the GetTimePeriods exchange on the base class's asynchronous path.
            Me.InvokeAsync("GetTimePeriods", New Object() {GetTimePeriodsRequest}, Me.GetTimePeriodsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTimePeriodsOperationCompleted(ByVal arg As Object)
            ' Returns without effect when the event has no handlers.
            If (Not (Me.GetTimePeriodsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed completion event with the four values from the base class.
                RaiseEvent GetTimePeriodsCompleted(Me, New GetTimePeriodsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getTimePeriodIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTimePeriod(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetTimePeriodRequest As GetTimePeriodRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTimePeriodResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetTimePeriodResponse
            ' Blocking request for one time period. The method name string and the function name
            ' must stay in step.
            Dim results() As Object = Me.Invoke("GetTimePeriod", New Object() {GetTimePeriodRequest})
            ' Casts results(0) to GetTimePeriodResponse.
            Return CType(results(0),GetTimePeriodResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTimePeriodAsync(ByVal GetTimePeriodRequest As GetTimePeriodRequest)
            ' Forwards to the overload that takes a state object.
            Me.GetTimePeriodAsync(GetTimePeriodRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTimePeriodAsync(ByVal GetTimePeriodRequest As GetTimePeriodRequest, ByVal userState As Object)
            ' Lazy creation of the completion delegate, done only once per proxy.
            If (Me.GetTimePeriodOperationCompleted Is Nothing) Then
                Me.GetTimePeriodOperationCompleted = AddressOf Me.OnGetTimePeriodOperationCompleted
            End If
            ' Queues the call. Completion comes back in the context captured here.
            Me.InvokeAsync("GetTimePeriod", New Object() {GetTimePeriodRequest}, Me.GetTimePeriodOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTimePeriodOperationCompleted(ByVal arg As Object)
            ' Nothing is raised without subscribers.
            If (Not (Me.GetTimePeriodCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive GetTimePeriodCompletedEventArgs with the completion values
                ' passed through.
                RaiseEvent GetTimePeriodCompleted(Me, New GetTimePeriodCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getConsumerCategoriesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetConsumerCategories(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetConsumerCategoriesRequest As GetConsumerCategoriesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetConsumerCategoriesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetConsumerCategoriesResponse
            ' Blocking call. Invoke serializes GetConsumerCategoriesRequest, adds the header and
            ' parses the reply.
            Dim results() As Object = Me.Invoke("GetConsumerCategories", New Object() {GetConsumerCategoriesRequest})
            ' The response is cast from the first results slot.
            Return CType(results(0),GetConsumerCategoriesResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetConsumerCategoriesAsync(ByVal GetConsumerCategoriesRequest As GetConsumerCategoriesRequest)
            ' Convenience overload that passes Nothing as the state.
            Me.GetConsumerCategoriesAsync(GetConsumerCategoriesRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetConsumerCategoriesAsync(ByVal GetConsumerCategoriesRequest As GetConsumerCategoriesRequest, ByVal userState As Object)
            ' The completion delegate is cached after the first asynchronous call.
            If (Me.GetConsumerCategoriesOperationCompleted Is Nothing) Then
                Me.GetConsumerCategoriesOperationCompleted = AddressOf Me.OnGetConsumerCategoriesOperationCompleted
            End If
            ' Returns immediately. The result arrives through GetConsumerCategoriesCompleted.
            Me.InvokeAsync("GetConsumerCategories", New Object() {GetConsumerCategoriesRequest}, Me.GetConsumerCategoriesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumerCategoriesOperationCompleted(ByVal arg As Object)
            ' Completion is ignored when no handler is attached.
            If (Not (Me.GetConsumerCategoriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Event arguments carry the same four values the base class reported.
                RaiseEvent GetConsumerCategoriesCompleted(Me, New GetConsumerCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getConsumerCategoryIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetConsumerCategory(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetConsumerCategoryRequest As GetConsumerCategoryRequest) As <System.Xml.Serialization.XmlElementAttribute("GetConsumerCategoryResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetConsumerCategoryResponse
            ' Synchronous call for one consumer category, sent with the current authentication
            ' header.
            Dim results() As Object = Me.Invoke("GetConsumerCategory", New Object() {GetConsumerCategoryRequest})
            ' Casts the return value to GetConsumerCategoryResponse.
            Return CType(results(0),GetConsumerCategoryResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetConsumerCategoryAsync(ByVal GetConsumerCategoryRequest As GetConsumerCategoryRequest)
            ' No state object is used.
            Me.GetConsumerCategoryAsync(GetConsumerCategoryRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetConsumerCategoryAsync(ByVal GetConsumerCategoryRequest As GetConsumerCategoryRequest, ByVal userState As Object)
            ' First asynchronous use stores the delegate for reuse.
            If (Me.GetConsumerCategoryOperationCompleted Is Nothing) Then
                Me.GetConsumerCategoryOperationCompleted = AddressOf Me.OnGetConsumerCategoryOperationCompleted
            End If
            ' The caller's state object is carried through and returned in the event arguments.
            Me.InvokeAsync("GetConsumerCategory", New Object() {GetConsumerCategoryRequest}, Me.GetConsumerCategoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetConsumerCategoryOperationCompleted(ByVal arg As Object)
            ' Checks for subscribers before building arguments.
            If (Not (Me.GetConsumerCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed event for this operation.
                RaiseEvent GetConsumerCategoryCompleted(Me, New GetConsumerCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getProductCategoriesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetProductCategories(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetProductCategoriesRequest As GetProductCategoriesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetProductCategoriesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetProductCategoriesResponse
            ' Blocking call. The name string must match this function for the base class to find
            ' its SOAP attributes.
            Dim results() As Object = Me.Invoke("GetProductCategories", New Object() {GetProductCategoriesRequest})
            ' The reply is cast to GetProductCategoriesResponse.
            Return CType(results(0),GetProductCategoriesResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProductCategoriesAsync(ByVal GetProductCategoriesRequest As GetProductCategoriesRequest)
            ' Forwards with Nothing as the state.
            Me.GetProductCategoriesAsync(GetProductCategoriesRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProductCategoriesAsync(ByVal GetProductCategoriesRequest As GetProductCategoriesRequest, ByVal userState As Object)
            ' The delegate is created once per proxy instance.
            If (Me.GetProductCategoriesOperationCompleted Is Nothing) Then
                Me.GetProductCategoriesOperationCompleted = AddressOf Me.OnGetProductCategoriesOperationCompleted
            End If
            ' Starts the call and returns. Any error comes back in the event arguments.
            Me.InvokeAsync("GetProductCategories", New Object() {GetProductCategoriesRequest}, Me.GetProductCategoriesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductCategoriesOperationCompleted(ByVal arg As Object)
            ' Drops the outcome when nobody subscribes.
            If (Not (Me.GetProductCategoriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers get this proxy as sender.
                RaiseEvent GetProductCategoriesCompleted(Me, New GetProductCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getProductCategoryIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetProductCategory(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetProductCategoryRequest As GetProductCategoryRequest) As <System.Xml.Serialization.XmlElementAttribute("GetProductCategoryResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetProductCategoryResponse
            ' Sends GetProductCategoryRequest and blocks until the reply is deserialized.
            Dim results() As Object = Me.Invoke("GetProductCategory", New Object() {GetProductCategoryRequest})
            ' Casts the first result to GetProductCategoryResponse.
            Return CType(results(0),GetProductCategoryResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProductCategoryAsync(ByVal GetProductCategoryRequest As GetProductCategoryRequest)
            ' Uses no state object.
            Me.GetProductCategoryAsync(GetProductCategoryRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProductCategoryAsync(ByVal GetProductCategoryRequest As GetProductCategoryRequest, ByVal userState As Object)
            ' Lazily assigns the callback field.
            If (Me.GetProductCategoryOperationCompleted Is Nothing) Then
                Me.GetProductCategoryOperationCompleted = AddressOf Me.OnGetProductCategoryOperationCompleted
            End If
            ' Queues the request in the base class's asynchronous machinery.
            Me.InvokeAsync("GetProductCategory", New Object() {GetProductCategoryRequest}, Me.GetProductCategoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductCategoryOperationCompleted(ByVal arg As Object)
            ' Completion with no handlers is ignored.
            If (Not (Me.GetProductCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Repackages the completion values into GetProductCategoryCompletedEventArgs.
                RaiseEvent GetProductCategoryCompleted(Me, New GetProductCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getValidityCategoriesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetValidityCategories(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetValidityCategoriesRequest As GetValidityCategoriesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetValidityCategoriesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetValidityCategoriesResponse
            ' Blocking call for the validity category list, under the same header and bare body
            ' rules as the other operations.
            Dim results() As Object = Me.Invoke("GetValidityCategories", New Object() {GetValidityCategoriesRequest})
            ' The first slot holds the deserialized response.
            Return CType(results(0),GetValidityCategoriesResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetValidityCategoriesAsync(ByVal GetValidityCategoriesRequest As GetValidityCategoriesRequest)
            ' Convenience overload with Nothing as the state.
            Me.GetValidityCategoriesAsync(GetValidityCategoriesRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetValidityCategoriesAsync(ByVal GetValidityCategoriesRequest As GetValidityCategoriesRequest, ByVal userState As Object)
            ' The delegate is built on first use and kept.
            If (Me.GetValidityCategoriesOperationCompleted Is Nothing) Then
                Me.GetValidityCategoriesOperationCompleted = AddressOf Me.OnGetValidityCategoriesOperationCompleted
            End If
            ' Returns at once. GetValidityCategoriesCompleted reports the outcome.
            Me.InvokeAsync("GetValidityCategories", New Object() {GetValidityCategoriesRequest}, Me.GetValidityCategoriesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetValidityCategoriesOperationCompleted(ByVal arg As Object)
            ' The event fires only when at least one handler is attached.
            If (Not (Me.GetValidityCategoriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the error, the cancellation flag and the state through unchanged.
                RaiseEvent GetValidityCategoriesCompleted(Me, New GetValidityCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getValidityCategoryIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetValidityCategory(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetValidityCategoryRequest As GetValidityCategoryRequest) As <System.Xml.Serialization.XmlElementAttribute("GetValidityCategoryResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetValidityCategoryResponse
            ' Synchronous request for a single validity category.
            Dim results() As Object = Me.Invoke("GetValidityCategory", New Object() {GetValidityCategoryRequest})
            ' Casts the reply to GetValidityCategoryResponse.
            Return CType(results(0),GetValidityCategoryResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetValidityCategoryAsync(ByVal GetValidityCategoryRequest As GetValidityCategoryRequest)
            ' Forwards without state.
            Me.GetValidityCategoryAsync(GetValidityCategoryRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetValidityCategoryAsync(ByVal GetValidityCategoryRequest As GetValidityCategoryRequest, ByVal userState As Object)
            ' The callback delegate is cached after first creation.
            If (Me.GetValidityCategoryOperationCompleted Is Nothing) Then
                Me.GetValidityCategoryOperationCompleted = AddressOf Me.OnGetValidityCategoryOperationCompleted
            End If
            ' Starts the exchange with the caller's state object.
            Me.InvokeAsync("GetValidityCategory", New Object() {GetValidityCategoryRequest}, Me.GetValidityCategoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetValidityCategoryOperationCompleted(ByVal arg As Object)
            ' No subscribers means no event.
            If (Not (Me.GetValidityCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed completion event for this operation.
                RaiseEvent GetValidityCategoryCompleted(Me, New GetValidityCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:calculatePriceIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CalculatePrice(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal CalculatePriceRequest As CalculatePriceRequest) As <System.Xml.Serialization.XmlElementAttribute("CalculatePriceResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> CalculatePriceResponse
            ' Sends CalculatePriceRequest and blocks. The price comes back inside
            ' CalculatePriceResponse, and a service fault is thrown rather than returned.
            Dim results() As Object = Me.Invoke("CalculatePrice", New Object() {CalculatePriceRequest})
            ' The deserialized response is cast from results(0).
            Return CType(results(0),CalculatePriceResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CalculatePriceAsync(ByVal CalculatePriceRequest As CalculatePriceRequest)
            ' Forwards with a Nothing state.
            Me.CalculatePriceAsync(CalculatePriceRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CalculatePriceAsync(ByVal CalculatePriceRequest As CalculatePriceRequest, ByVal userState As Object)
            ' Lazily creates the completion delegate for CalculatePrice.
            If (Me.CalculatePriceOperationCompleted Is Nothing) Then
                Me.CalculatePriceOperationCompleted = AddressOf Me.OnCalculatePriceOperationCompleted
            End If
            ' Queues the calculation and returns. The result arrives through
            ' CalculatePriceCompleted in the captured context.
            Me.InvokeAsync("CalculatePrice", New Object() {CalculatePriceRequest}, Me.CalculatePriceOperationCompleted, userState)
        End Sub
        
        Private Sub OnCalculatePriceOperationCompleted(ByVal arg As Object)
            ' Skips raising when no handler is attached.
            If (Not (Me.CalculatePriceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers should read Error and Cancelled before trusting the result in the event
                ' arguments.
                RaiseEvent CalculatePriceCompleted(Me, New CalculatePriceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getCatalogVersionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetCatalogVersion(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetCatalogVersionRequest As GetCatalogVersionRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCatalogVersionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetCatalogVersionResponse
            ' Blocking call. The name string "GetCatalogVersion" must match this function's name.
            Dim results() As Object = Me.Invoke("GetCatalogVersion", New Object() {GetCatalogVersionRequest})
            ' Casts the reply to GetCatalogVersionResponse.
            Return CType(results(0),GetCatalogVersionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCatalogVersionAsync(ByVal GetCatalogVersionRequest As GetCatalogVersionRequest)
            ' Convenience overload without state.
            Me.GetCatalogVersionAsync(GetCatalogVersionRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCatalogVersionAsync(ByVal GetCatalogVersionRequest As GetCatalogVersionRequest, ByVal userState As Object)
            ' First use creates the delegate, and later calls reuse it.
            If (Me.GetCatalogVersionOperationCompleted Is Nothing) Then
                Me.GetCatalogVersionOperationCompleted = AddressOf Me.OnGetCatalogVersionOperationCompleted
            End If
            ' Starts the asynchronous call and returns immediately.
            Me.InvokeAsync("GetCatalogVersion", New Object() {GetCatalogVersionRequest}, Me.GetCatalogVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCatalogVersionOperationCompleted(ByVal arg As Object)
            ' Ignores completion when no one listens.
            If (Not (Me.GetCatalogVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed event with the values from the base class.
                RaiseEvent GetCatalogVersionCompleted(Me, New GetCatalogVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getPriceCategoriesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPriceCategories(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetPriceCategoriesRequest As GetPriceCategoriesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPriceCategoriesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetPriceCategoriesResponse
            ' Sends GetPriceCategoriesRequest under the authentication header and waits for the
            ' response.
            Dim results() As Object = Me.Invoke("GetPriceCategories", New Object() {GetPriceCategoriesRequest})
            ' Casts the first result to the declared type.
            Return CType(results(0),GetPriceCategoriesResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPriceCategoriesAsync(ByVal GetPriceCategoriesRequest As GetPriceCategoriesRequest)
            ' Passes Nothing as the state.
            Me.GetPriceCategoriesAsync(GetPriceCategoriesRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPriceCategoriesAsync(ByVal GetPriceCategoriesRequest As GetPriceCategoriesRequest, ByVal userState As Object)
            ' Caches the completion delegate.
            If (Me.GetPriceCategoriesOperationCompleted Is Nothing) Then
                Me.GetPriceCategoriesOperationCompleted = AddressOf Me.OnGetPriceCategoriesOperationCompleted
            End If
            ' The caller's state comes back in the event arguments.
            Me.InvokeAsync("GetPriceCategories", New Object() {GetPriceCategoriesRequest}, Me.GetPriceCategoriesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPriceCategoriesOperationCompleted(ByVal arg As Object)
            ' Completion is dropped without subscribers.
            If (Not (Me.GetPriceCategoriesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Repackages the completion values for this operation's handlers.
                RaiseEvent GetPriceCategoriesCompleted(Me, New GetPriceCategoriesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getPriceCategoryIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPriceCategory(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetPriceCategoryRequest As GetPriceCategoryRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPriceCategoryResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetPriceCategoryResponse
            ' Blocking request for one price category.
            Dim results() As Object = Me.Invoke("GetPriceCategory", New Object() {GetPriceCategoryRequest})
            ' The reply is cast to GetPriceCategoryResponse.
            Return CType(results(0),GetPriceCategoryResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPriceCategoryAsync(ByVal GetPriceCategoryRequest As GetPriceCategoryRequest)
            ' Forwards with no state object.
            Me.GetPriceCategoryAsync(GetPriceCategoryRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPriceCategoryAsync(ByVal GetPriceCategoryRequest As GetPriceCategoryRequest, ByVal userState As Object)
            ' Creates the callback delegate once.
            If (Me.GetPriceCategoryOperationCompleted Is Nothing) Then
                Me.GetPriceCategoryOperationCompleted = AddressOf Me.OnGetPriceCategoryOperationCompleted
            End If
            ' Starts the call. The outcome arrives through GetPriceCategoryCompleted.
            Me.InvokeAsync("GetPriceCategory", New Object() {GetPriceCategoryRequest}, Me.GetPriceCategoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPriceCategoryOperationCompleted(ByVal arg As Object)
            ' Checks the implicit event field first.
            If (Not (Me.GetPriceCategoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the base class's completion values through to handlers.
                RaiseEvent GetPriceCategoryCompleted(Me, New GetPriceCategoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getPriceListsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPriceLists(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetPriceListsRequest As GetPriceListsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPriceListsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetPriceListsResponse
            ' Synchronous call for price lists, serialized as the bare request element.
            Dim results() As Object = Me.Invoke("GetPriceLists", New Object() {GetPriceListsRequest})
            ' Casts results(0) to GetPriceListsResponse.
            Return CType(results(0),GetPriceListsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPriceListsAsync(ByVal GetPriceListsRequest As GetPriceListsRequest)
            ' Convenience overload with Nothing as the state.
            Me.GetPriceListsAsync(GetPriceListsRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPriceListsAsync(ByVal GetPriceListsRequest As GetPriceListsRequest, ByVal userState As Object)
            ' The delegate is created on first asynchronous use.
            If (Me.GetPriceListsOperationCompleted Is Nothing) Then
                Me.GetPriceListsOperationCompleted = AddressOf Me.OnGetPriceListsOperationCompleted
            End If
            ' Queues the request and returns.
            Me.InvokeAsync("GetPriceLists", New Object() {GetPriceListsRequest}, Me.GetPriceListsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPriceListsOperationCompleted(ByVal arg As Object)
            ' Ignores completion without handlers.
            If (Not (Me.GetPriceListsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises GetPriceListsCompleted with typed arguments.
                RaiseEvent GetPriceListsCompleted(Me, New GetPriceListsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getPriceListIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPriceList(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetPriceListRequest As GetPriceListRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPriceListResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetPriceListResponse
            ' Blocking request for one price list. The name string must match this function.
            Dim results() As Object = Me.Invoke("GetPriceList", New Object() {GetPriceListRequest})
            ' Casts the reply to GetPriceListResponse.
            Return CType(results(0),GetPriceListResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPriceListAsync(ByVal GetPriceListRequest As GetPriceListRequest)
            ' No state object is used.
            Me.GetPriceListAsync(GetPriceListRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPriceListAsync(ByVal GetPriceListRequest As GetPriceListRequest, ByVal userState As Object)
            ' Stores the completion delegate for reuse.
            If (Me.GetPriceListOperationCompleted Is Nothing) Then
                Me.GetPriceListOperationCompleted = AddressOf Me.OnGetPriceListOperationCompleted
            End If
            ' Starts the exchange. Errors travel in the event arguments.
            Me.InvokeAsync("GetPriceList", New Object() {GetPriceListRequest}, Me.GetPriceListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPriceListOperationCompleted(ByVal arg As Object)
            ' No event is raised without subscribers.
            If (Not (Me.GetPriceListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive this proxy and the typed completion arguments.
                RaiseEvent GetPriceListCompleted(Me, New GetPriceListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getContractorSystemAvailab"& _ 
            "ilityStatusIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContractorSystemAvailabilityStatus(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetContractorSystemAvailabilityStatusRequest As GetContractorSystemAvailabilityStatusRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContractorSystemAvailabilityStatusResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetContractorSystemAvailabilityStatusResponse
            ' The SOAP action in the attribute above is split over two lines and joined with &,
            ' and the joined text is sent as the action. This call blocks like the others.
            Dim results() As Object = Me.Invoke("GetContractorSystemAvailabilityStatus", New Object() {GetContractorSystemAvailabilityStatusRequest})
            ' Casts the first result to GetContractorSystemAvailabilityStatusResponse.
            Return CType(results(0),GetContractorSystemAvailabilityStatusResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContractorSystemAvailabilityStatusAsync(ByVal GetContractorSystemAvailabilityStatusRequest As GetContractorSystemAvailabilityStatusRequest)
            ' Forwards with a Nothing state.
            Me.GetContractorSystemAvailabilityStatusAsync(GetContractorSystemAvailabilityStatusRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContractorSystemAvailabilityStatusAsync(ByVal GetContractorSystemAvailabilityStatusRequest As GetContractorSystemAvailabilityStatusRequest, ByVal userState As Object)
            ' Lazily caches the completion delegate for this operation.
            If (Me.GetContractorSystemAvailabilityStatusOperationCompleted Is Nothing) Then
                Me.GetContractorSystemAvailabilityStatusOperationCompleted = AddressOf Me.OnGetContractorSystemAvailabilityStatusOperationCompleted
            End If
            ' Queues the status request with the caller's state object.
            Me.InvokeAsync("GetContractorSystemAvailabilityStatus", New Object() {GetContractorSystemAvailabilityStatusRequest}, Me.GetContractorSystemAvailabilityStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetContractorSystemAvailabilityStatusOperationCompleted(ByVal arg As Object)
            ' Completion is dropped when no handler is attached.
            If (Not (Me.GetContractorSystemAvailabilityStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed completion event with the base class's four values.
                RaiseEvent GetContractorSystemAvailabilityStatusCompleted(Me, New GetContractorSystemAvailabilityStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getIdentificationTypesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetIdentificationTypes(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetIdentificationTypesRequest As GetIdentificationTypesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetIdentificationTypesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetIdentificationTypesResponse
            ' Blocking call for identification types, sent with the authentication header.
            Dim results() As Object = Me.Invoke("GetIdentificationTypes", New Object() {GetIdentificationTypesRequest})
            ' Casts the reply to GetIdentificationTypesResponse.
            Return CType(results(0),GetIdentificationTypesResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetIdentificationTypesAsync(ByVal GetIdentificationTypesRequest As GetIdentificationTypesRequest)
            ' Convenience overload without state.
            Me.GetIdentificationTypesAsync(GetIdentificationTypesRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetIdentificationTypesAsync(ByVal GetIdentificationTypesRequest As GetIdentificationTypesRequest, ByVal userState As Object)
            ' Creates the delegate once and reuses it.
            If (Me.GetIdentificationTypesOperationCompleted Is Nothing) Then
                Me.GetIdentificationTypesOperationCompleted = AddressOf Me.OnGetIdentificationTypesOperationCompleted
            End If
            ' Starts the call and returns immediately.
            Me.InvokeAsync("GetIdentificationTypes", New Object() {GetIdentificationTypesRequest}, Me.GetIdentificationTypesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetIdentificationTypesOperationCompleted(ByVal arg As Object)
            ' No subscribers means no event.
            If (Not (Me.GetIdentificationTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Repackages the completion values for handlers.
                RaiseEvent GetIdentificationTypesCompleted(Me, New GetIdentificationTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getProductsWithPricesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetProductsWithPrices(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetProductsWithPricesRequest As GetProductsWithPricesRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetProductsWithPricesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs"),  _
            System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ProductData()
            ' Unlike the other operations, this one is declared to return a ProductData array. The
            ' XmlArray attributes on the return type read the response element as a list of items,
            ' and IsNullable False means items are not written with an explicit nil marker.
            Dim results() As Object = Me.Invoke("GetProductsWithPrices", New Object() {GetProductsWithPricesRequest})
            ' The first slot is cast to a ProductData array, not to a response wrapper object.
            Return CType(results(0),ProductData())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProductsWithPricesAsync(ByVal GetProductsWithPricesRequest As GetProductsWithPricesRequest)
            ' Forwards with Nothing as the state.
            Me.GetProductsWithPricesAsync(GetProductsWithPricesRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProductsWithPricesAsync(ByVal GetProductsWithPricesRequest As GetProductsWithPricesRequest, ByVal userState As Object)
            ' The completion delegate is cached after first use.
            If (Me.GetProductsWithPricesOperationCompleted Is Nothing) Then
                Me.GetProductsWithPricesOperationCompleted = AddressOf Me.OnGetProductsWithPricesOperationCompleted
            End If
            ' Starts the asynchronous call. The event arguments will carry the array result.
            Me.InvokeAsync("GetProductsWithPrices", New Object() {GetProductsWithPricesRequest}, Me.GetProductsWithPricesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductsWithPricesOperationCompleted(ByVal arg As Object)
            ' Ignores completion when GetProductsWithPricesCompleted has no handlers.
            If (Not (Me.GetProductsWithPricesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the Results array through unchanged.
                RaiseEvent GetProductsWithPricesCompleted(Me, New GetProductsWithPricesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:GetProductGroupsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetProductGroups(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetProductGroupsRequest As GetProductGroupsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetProductGroupsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetProductGroupsResponse
            ' This action string starts with an upper-case "GetProductGroupsIn", while the others
            ' start in lower case. The attribute value is sent verbatim as the action, so leave
            ' its case as it is.
            Dim results() As Object = Me.Invoke("GetProductGroups", New Object() {GetProductGroupsRequest})
            ' Casts the reply to GetProductGroupsResponse.
            Return CType(results(0),GetProductGroupsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetProductGroupsAsync(ByVal GetProductGroupsRequest As GetProductGroupsRequest)
            ' Forwards without state.
            Me.GetProductGroupsAsync(GetProductGroupsRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetProductGroupsAsync(ByVal GetProductGroupsRequest As GetProductGroupsRequest, ByVal userState As Object)
            ' Lazily creates the callback delegate.
            If (Me.GetProductGroupsOperationCompleted Is Nothing) Then
                Me.GetProductGroupsOperationCompleted = AddressOf Me.OnGetProductGroupsOperationCompleted
            End If
            ' Queues the request and returns at once.
            Me.InvokeAsync("GetProductGroups", New Object() {GetProductGroupsRequest}, Me.GetProductGroupsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetProductGroupsOperationCompleted(ByVal arg As Object)
            ' No subscribers means nothing is raised.
            If (Not (Me.GetProductGroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed event for product groups.
                RaiseEvent GetProductGroupsCompleted(Me, New GetProductGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/inventoryws:getVersionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetVersion(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> ByVal GetVersionRequest As GetVersionRequest) As <System.Xml.Serialization.XmlElementAttribute("GetVersionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/inventorymsgs")> GetVersionResponse
            ' Blocking call that asks the service for its version, with the same header and
            ' serialization rules as every other operation.
            Dim results() As Object = Me.Invoke("GetVersion", New Object() {GetVersionRequest})
            ' Casts results(0) to GetVersionResponse.
            Return CType(results(0),GetVersionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest)
            ' Convenience overload with Nothing as the state.
            Me.GetVersionAsync(GetVersionRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest, ByVal userState As Object)
            ' The delegate is created on first use and kept.
            If (Me.GetVersionOperationCompleted Is Nothing) Then
                Me.GetVersionOperationCompleted = AddressOf Me.OnGetVersionOperationCompleted
            End If
            ' Starts the call and returns. The result arrives through GetVersionCompleted.
            Me.InvokeAsync("GetVersion", New Object() {GetVersionRequest}, Me.GetVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVersionOperationCompleted(ByVal arg As Object)
            ' Skips the event when no handler is attached.
            If (Not (Me.GetVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Last of the per-operation handlers. It passes the completion values through
                ' unchanged.
                RaiseEvent GetVersionCompleted(Me, New GetVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Forwards to the base class, which looks for the pending call started with this same
            ' userState object. Calls started through the one-argument overloads have Nothing as
            ' their state.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether an endpoint counts as local, which for this class means host localhost
        ''' on a port of 1024 or higher. The constructor and the Url setter use the answer to manage
        ''' default credentials.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or the empty string returns False before a Uri is built, since building one
            ' from such input would throw.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' A relative or malformed URL makes the Uri constructor throw UriFormatException. That
            ' exception then leaves the constructor or the Url setter that called here.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' A URL without an explicit port reports its scheme's default: 80 for http and 443 for
            ' https, both below 1024, so false. Host localhost with explicit port 8080 gives true.
            ' The host comparison ignores case, so LOCALHOST matches too, while a loopback IP
            ' address does not match the name.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
End Namespace
