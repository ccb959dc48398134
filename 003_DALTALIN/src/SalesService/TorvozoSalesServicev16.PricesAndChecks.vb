' Client proxy operations for a remote SOAP sales service: pricing, ticket and consumption items,
' refunds, reservations, version lookup, dynamic pricing rules and identification feasibility
' checks. Each operation has a blocking function that passes its single request object to the
' inherited Invoke and casts the first result. Each also has a pair of asynchronous overloads that
' go through InvokeAsync. The async path creates a per-operation completion delegate once, stores
' it in a field of this instance, and reuses it on later calls. When a call finishes, the matching
' private handler repackages the framework's InvokeCompletedEventArgs into an operation-specific
' event. Every operation attaches the SOAP header held in AuthenticationHeaderValue, so the value
' that member holds at call time is what the service receives.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService
    
    Partial Public Class TorvozoSalesServicev16
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The SOAPAction, literal use and bare style must match the service description exactly.
        ''' With Bare, the request object itself becomes the body element instead of being wrapped
        ''' in an element named after the method. The XmlElement namespaces on the parameter and the
        ''' return value decide which element names the serializer writes and reads.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:calculateOrderPriceIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CalculateOrderPrice(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CalculateOrderPriceRequest As CalculateOrderPriceRequest) As <System.Xml.Serialization.XmlElementAttribute("CalculateOrderPriceResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CalculateOrderPriceResponse
            ' Invoke serializes the request, posts it to the proxy's Url and blocks until the
            ' reply is deserialized. A SOAP fault surfaces as a thrown SoapException rather than
            ' as a result, so callers of this function see failures only as exceptions.
            Dim results() As Object = Me.Invoke("CalculateOrderPrice", New Object() {CalculateOrderPriceRequest})
            ' Bare style yields a single return element, so the response sits in the first and
            ' only slot of the results array. If that slot is Nothing, CType passes Nothing
            ' through instead of throwing.
            Return CType(results(0),CalculateOrderPriceResponse)
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState, so completions of calls started this way
        ''' carry no state object a handler could use to tell them apart.
        ''' </summary>
        Public Overloads Sub CalculateOrderPriceAsync(ByVal CalculateOrderPriceRequest As CalculateOrderPriceRequest)
            Me.CalculateOrderPriceAsync(CalculateOrderPriceRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState comes back untouched in the completed event's UserState. It is also the key
        ''' the inherited CancelAsync uses to find this particular call.
        ''' </summary>
        Public Overloads Sub CalculateOrderPriceAsync(ByVal CalculateOrderPriceRequest As CalculateOrderPriceRequest, ByVal userState As Object)
            ' The callback delegate is created on the first async call and reused afterwards, so
            ' every later call of this operation on the same instance shares it. If the field were
            ' pointed anywhere else, completions would stop reaching the handler below.
            If (Me.CalculateOrderPriceOperationCompleted Is Nothing) Then
                Me.CalculateOrderPriceOperationCompleted = AddressOf Me.OnCalculateOrderPriceOperationCompleted
            End If
            ' InvokeAsync returns at once. The framework captures the caller's synchronization
            ' context, so the callback runs on that context when the reply, a fault or a
            ' cancellation arrives; in a forms application, for example, that is the UI thread.
            Me.InvokeAsync("CalculateOrderPrice", New Object() {CalculateOrderPriceRequest}, Me.CalculateOrderPriceOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Bridges the framework's untyped completion callback to the typed
        ''' CalculateOrderPriceCompleted event. Its only caller is the delegate stored above, which
        ''' InvokeAsync invokes with an InvokeCompletedEventArgs.
        ''' </summary>
        Private Sub OnCalculateOrderPriceOperationCompleted(ByVal arg As Object)
            ' CalculateOrderPriceCompletedEvent is the hidden backing delegate VB creates for the
            ' event. Testing it skips building the argument object when nobody has subscribed. A
            ' handler attached after the call started but before it completed still receives the
            ' result.
            If (Not (Me.CalculateOrderPriceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged, so subscribers
                ' must check Error and Cancelled before trusting the response carried in Results.
                RaiseEvent CalculateOrderPriceCompleted(Me, New CalculateOrderPriceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same binding pattern as CalculateOrderPrice, but its SOAPAction uses a different service
        ''' path from the pricing calls, so the operations in this class do not share one action
        ''' prefix. Copy the action string for each operation rather than deriving it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:createSinglePermissionTicketIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreateSinglePermissionTicket(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CreateSinglePermissionTicketRequest As CreateSinglePermissionTicketRequest) As <System.Xml.Serialization.XmlElementAttribute("CreateSinglePermissionTicketResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CreateSinglePermissionTicketResponse
            ' Blocking call: the thread waits for the ticket reply. If Invoke throws, no response
            ' object is returned at all.
            Dim results() As Object = Me.Invoke("CreateSinglePermissionTicket", New Object() {CreateSinglePermissionTicketRequest})
            Return CType(results(0),CreateSinglePermissionTicketResponse)
        End Function
        
        Public Overloads Sub CreateSinglePermissionTicketAsync(ByVal CreateSinglePermissionTicketRequest As CreateSinglePermissionTicketRequest)
            Me.CreateSinglePermissionTicketAsync(CreateSinglePermissionTicketRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Async calls of this operation may overlap. Each keeps its own userState, and all of
        ''' their completions flow through the single handler stored in
        ''' CreateSinglePermissionTicketOperationCompleted.
        ''' </summary>
        Public Overloads Sub CreateSinglePermissionTicketAsync(ByVal CreateSinglePermissionTicketRequest As CreateSinglePermissionTicketRequest, ByVal userState As Object)
            If (Me.CreateSinglePermissionTicketOperationCompleted Is Nothing) Then
                Me.CreateSinglePermissionTicketOperationCompleted = AddressOf Me.OnCreateSinglePermissionTicketOperationCompleted
            End If
            Me.InvokeAsync("CreateSinglePermissionTicket", New Object() {CreateSinglePermissionTicketRequest}, Me.CreateSinglePermissionTicketOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateSinglePermissionTicketOperationCompleted(ByVal arg As Object)
            ' RaiseEvent in VB does nothing when there are no handlers, so this test only avoids
            ' allocating the event arguments.
            If (Not (Me.CreateSinglePermissionTicketCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateSinglePermissionTicketCompleted(Me, New CreateSinglePermissionTicketCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:calculateConsumptionPriceIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CalculateConsumptionPrice(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CalculateConsumptionPriceRequest As CalculateConsumptionPriceRequest) As <System.Xml.Serialization.XmlElementAttribute("CalculateConsumptionPriceResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CalculateConsumptionPriceResponse
            ' The name passed to Invoke must equal this method's name, because the framework looks
            ' up the method's SOAP attributes by that name. Renaming the function without changing
            ' the string breaks the call.
            Dim results() As Object = Me.Invoke("CalculateConsumptionPrice", New Object() {CalculateConsumptionPriceRequest})
            Return CType(results(0),CalculateConsumptionPriceResponse)
        End Function
        
        ''' <summary>
        ''' Results of calls started here arrive only through CalculateConsumptionPriceCompleted, so
        ''' a caller must subscribe before relying on the outcome.
        ''' </summary>
        Public Overloads Sub CalculateConsumptionPriceAsync(ByVal CalculateConsumptionPriceRequest As CalculateConsumptionPriceRequest)
            Me.CalculateConsumptionPriceAsync(CalculateConsumptionPriceRequest, Nothing)
        End Sub
        
        Public Overloads Sub CalculateConsumptionPriceAsync(ByVal CalculateConsumptionPriceRequest As CalculateConsumptionPriceRequest, ByVal userState As Object)
            If (Me.CalculateConsumptionPriceOperationCompleted Is Nothing) Then
                Me.CalculateConsumptionPriceOperationCompleted = AddressOf Me.OnCalculateConsumptionPriceOperationCompleted
            End If
            ' The single-element array matches the single bare parameter declared on the
            ' synchronous CalculateConsumptionPrice, whose signature InvokeAsync follows when
            ' serializing.
            Me.InvokeAsync("CalculateConsumptionPrice", New Object() {CalculateConsumptionPriceRequest}, Me.CalculateConsumptionPriceOperationCompleted, userState)
        End Sub
        
        Private Sub OnCalculateConsumptionPriceOperationCompleted(ByVal arg As Object)
            If (Not (Me.CalculateConsumptionPriceCompletedEvent) Is Nothing) Then
                ' The cast of arg cannot fail on this path, because the delegate in the field only
                ' ever receives what InvokeAsync supplies.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CalculateConsumptionPriceCompleted(Me, New CalculateConsumptionPriceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same header member as every other operation here. Changing
        ''' AuthenticationHeaderValue between calls therefore changes the header for all later
        ''' requests, not just this operation's.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:createConsumptionItemIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreateConsumptionItem(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CreateConsumptionItemRequest As CreateConsumptionItemRequest) As <System.Xml.Serialization.XmlElementAttribute("CreateConsumptionItemResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CreateConsumptionItemResponse
            Dim results() As Object = Me.Invoke("CreateConsumptionItem", New Object() {CreateConsumptionItemRequest})
            Return CType(results(0),CreateConsumptionItemResponse)
        End Function
        
        Public Overloads Sub CreateConsumptionItemAsync(ByVal CreateConsumptionItemRequest As CreateConsumptionItemRequest)
            ' Forwards to the two-argument overload, so the lazy delegate setup lives in one
            ' place.
            Me.CreateConsumptionItemAsync(CreateConsumptionItemRequest, Nothing)
        End Sub
        
        Public Overloads Sub CreateConsumptionItemAsync(ByVal CreateConsumptionItemRequest As CreateConsumptionItemRequest, ByVal userState As Object)
            If (Me.CreateConsumptionItemOperationCompleted Is Nothing) Then
                Me.CreateConsumptionItemOperationCompleted = AddressOf Me.OnCreateConsumptionItemOperationCompleted
            End If
            Me.InvokeAsync("CreateConsumptionItem", New Object() {CreateConsumptionItemRequest}, Me.CreateConsumptionItemOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateConsumptionItemOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the completed result is dropped; no other path in this class
            ' hands an async CreateConsumptionItem response to the caller.
            If (Not (Me.CreateConsumptionItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateConsumptionItemCompleted(Me, New CreateConsumptionItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:calculateRefundAmountIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CalculateRefundAmount(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CalculateRefundAmountRequest As CalculateRefundAmountRequest) As <System.Xml.Serialization.XmlElementAttribute("CalculateRefundAmountResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CalculateRefundAmountResponse
            ' The class performs no arithmetic of its own. The refund figure comes entirely from
            ' the deserialized response object.
            Dim results() As Object = Me.Invoke("CalculateRefundAmount", New Object() {CalculateRefundAmountRequest})
            Return CType(results(0),CalculateRefundAmountResponse)
        End Function
        
        Public Overloads Sub CalculateRefundAmountAsync(ByVal CalculateRefundAmountRequest As CalculateRefundAmountRequest)
            Me.CalculateRefundAmountAsync(CalculateRefundAmountRequest, Nothing)
        End Sub
        
        Public Overloads Sub CalculateRefundAmountAsync(ByVal CalculateRefundAmountRequest As CalculateRefundAmountRequest, ByVal userState As Object)
            ' The field survives between calls, so a second CalculateRefundAmountAsync allocates
            ' no new delegate. For example, three overlapping refund calculations all complete
            ' through this one delegate and are told apart by their three userState values.
            If (Me.CalculateRefundAmountOperationCompleted Is Nothing) Then
                Me.CalculateRefundAmountOperationCompleted = AddressOf Me.OnCalculateRefundAmountOperationCompleted
            End If
            Me.InvokeAsync("CalculateRefundAmount", New Object() {CalculateRefundAmountRequest}, Me.CalculateRefundAmountOperationCompleted, userState)
        End Sub
        
        Private Sub OnCalculateRefundAmountOperationCompleted(ByVal arg As Object)
            If (Not (Me.CalculateRefundAmountCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A new CalculateRefundAmountCompletedEventArgs is built for each completion, so
                ' subscribers never share an argument object across calls.
                RaiseEvent CalculateRefundAmountCompleted(Me, New CalculateRefundAmountCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The framework reads the action string and header member from these attributes through
        ''' reflection, so they must stay on this synchronous method. The async overloads reach the
        ''' same settings only through the name they pass to InvokeAsync.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:refundTicketItemIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RefundTicketItem(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal RefundTicketItemRequest As RefundTicketItemRequest) As <System.Xml.Serialization.XmlElementAttribute("RefundTicketItemResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> RefundTicketItemResponse
            Dim results() As Object = Me.Invoke("RefundTicketItem", New Object() {RefundTicketItemRequest})
            Return CType(results(0),RefundTicketItemResponse)
        End Function
        
        Public Overloads Sub RefundTicketItemAsync(ByVal RefundTicketItemRequest As RefundTicketItemRequest)
            Me.RefundTicketItemAsync(RefundTicketItemRequest, Nothing)
        End Sub
        
        Public Overloads Sub RefundTicketItemAsync(ByVal RefundTicketItemRequest As RefundTicketItemRequest, ByVal userState As Object)
            If (Me.RefundTicketItemOperationCompleted Is Nothing) Then
                Me.RefundTicketItemOperationCompleted = AddressOf Me.OnRefundTicketItemOperationCompleted
            End If
            ' This string must match RefundTicketItem exactly, because InvokeAsync finds the
            ' synchronous method's SOAP settings by that name.
            Me.InvokeAsync("RefundTicketItem", New Object() {RefundTicketItemRequest}, Me.RefundTicketItemOperationCompleted, userState)
        End Sub
        
        Private Sub OnRefundTicketItemOperationCompleted(ByVal arg As Object)
            ' A handler removed before the reply arrives makes this test false, and that call's
            ' result is discarded.
            If (Not (Me.RefundTicketItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent RefundTicketItemCompleted(Me, New RefundTicketItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:reserveItemIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ReserveItem(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal ReserveItemRequest As ReserveItemRequest) As <System.Xml.Serialization.XmlElementAttribute("ReserveItemResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ReserveItemResponse
            ' Blocking reservation call; a timeout or transport failure comes back as an exception
            ' from Invoke, not as a response.
            Dim results() As Object = Me.Invoke("ReserveItem", New Object() {ReserveItemRequest})
            Return CType(results(0),ReserveItemResponse)
        End Function
        
        Public Overloads Sub ReserveItemAsync(ByVal ReserveItemRequest As ReserveItemRequest)
            Me.ReserveItemAsync(ReserveItemRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' If the same userState is reused for two outstanding ReserveItem calls, CancelAsync and
        ''' the completed event can no longer distinguish them, so give each overlapping reservation
        ''' its own state object.
        ''' </summary>
        Public Overloads Sub ReserveItemAsync(ByVal ReserveItemRequest As ReserveItemRequest, ByVal userState As Object)
            If (Me.ReserveItemOperationCompleted Is Nothing) Then
                Me.ReserveItemOperationCompleted = AddressOf Me.OnReserveItemOperationCompleted
            End If
            Me.InvokeAsync("ReserveItem", New Object() {ReserveItemRequest}, Me.ReserveItemOperationCompleted, userState)
        End Sub
        
        Private Sub OnReserveItemOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReserveItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives this instance as sender, so one subscriber shared by
                ' several proxies can tell which proxy finished.
                RaiseEvent ReserveItemCompleted(Me, New ReserveItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Even this version query carries the authentication header, since every operation in the
        ''' class is declared with the same SoapHeader attribute.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:getVersionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetVersion(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal GetVersionRequest As GetVersionRequest) As <System.Xml.Serialization.XmlElementAttribute("GetVersionResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetVersionResponse
            Dim results() As Object = Me.Invoke("GetVersion", New Object() {GetVersionRequest})
            ' The request object is sent as-is, and the reply is cast the same way as every other
            ' operation's.
            Return CType(results(0),GetVersionResponse)
        End Function
        
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest)
            Me.GetVersionAsync(GetVersionRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest, ByVal userState As Object)
            ' Like the other operations, GetVersion keeps its own delegate field, so starting a
            ' version query never reuses or replaces the completion path of another operation.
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
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getDynamicPricingRuleIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetDynamicPricingRule(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal GetDynamicPricingRuleRequest As GetDynamicPricingRuleRequest) As <System.Xml.Serialization.XmlElementAttribute("GetDynamicPricingRuleResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetDynamicPricingRuleResponse
            ' The returned rule object is whatever the service deserializes; the proxy neither
            ' caches nor reuses it between calls, so each call asks the service again.
            Dim results() As Object = Me.Invoke("GetDynamicPricingRule", New Object() {GetDynamicPricingRuleRequest})
            Return CType(results(0),GetDynamicPricingRuleResponse)
        End Function
        
        Public Overloads Sub GetDynamicPricingRuleAsync(ByVal GetDynamicPricingRuleRequest As GetDynamicPricingRuleRequest)
            Me.GetDynamicPricingRuleAsync(GetDynamicPricingRuleRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Both async overloads end here, so any change to how GetDynamicPricingRule starts
        ''' asynchronously belongs in this method only.
        ''' </summary>
        Public Overloads Sub GetDynamicPricingRuleAsync(ByVal GetDynamicPricingRuleRequest As GetDynamicPricingRuleRequest, ByVal userState As Object)
            If (Me.GetDynamicPricingRuleOperationCompleted Is Nothing) Then
                Me.GetDynamicPricingRuleOperationCompleted = AddressOf Me.OnGetDynamicPricingRuleOperationCompleted
            End If
            Me.InvokeAsync("GetDynamicPricingRule", New Object() {GetDynamicPricingRuleRequest}, Me.GetDynamicPricingRuleOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDynamicPricingRuleOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDynamicPricingRuleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler is raised with this proxy as sender and the original userState,
                ' letting a caller match the rule reply to the request it started.
                RaiseEvent GetDynamicPricingRuleCompleted(Me, New GetDynamicPricingRuleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This feasibility check goes through the same action, literal and bare settings as the
        ''' pricing operations; only the action string and the message types differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:identificationFeasibilityCheckIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function IdentificationFeasibilityCheck(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal IdentificationFeasibilityCheckRequest As IdentificationFeasibilityCheckRequest) As <System.Xml.Serialization.XmlElementAttribute("IdentificationFeasibilityCheckResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> IdentificationFeasibilityCheckResponse
            ' The check's answer is carried in the response object, so a negative outcome from the
            ' service still returns normally here, while a SOAP fault throws.
            Dim results() As Object = Me.Invoke("IdentificationFeasibilityCheck", New Object() {IdentificationFeasibilityCheckRequest})
            Return CType(results(0),IdentificationFeasibilityCheckResponse)
        End Function
        
        Public Overloads Sub IdentificationFeasibilityCheckAsync(ByVal IdentificationFeasibilityCheckRequest As IdentificationFeasibilityCheckRequest)
            Me.IdentificationFeasibilityCheckAsync(IdentificationFeasibilityCheckRequest, Nothing)
        End Sub
        
        Public Overloads Sub IdentificationFeasibilityCheckAsync(ByVal IdentificationFeasibilityCheckRequest As IdentificationFeasibilityCheckRequest, ByVal userState As Object)
            If (Me.IdentificationFeasibilityCheckOperationCompleted Is Nothing) Then
                Me.IdentificationFeasibilityCheckOperationCompleted = AddressOf Me.OnIdentificationFeasibilityCheckOperationCompleted
            End If
            ' The operation name, request array, stored callback and userState are passed in the
            ' order InvokeAsync requires; swapping callback and state would fail to compile only
            ' if the types disagree, so keep the order as written.
            Me.InvokeAsync("IdentificationFeasibilityCheck", New Object() {IdentificationFeasibilityCheckRequest}, Me.IdentificationFeasibilityCheckOperationCompleted, userState)
        End Sub
        
        Private Sub OnIdentificationFeasibilityCheckOperationCompleted(ByVal arg As Object)
            If (Not (Me.IdentificationFeasibilityCheckCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are forwarded as the framework reported them; this handler
                ' adds no error handling of its own.
                RaiseEvent IdentificationFeasibilityCheckCompleted(Me, New IdentificationFeasibilityCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action string is split across lines and joined with &amp; at compile time. The
        ''' joined text is what is sent, so any edit must keep the two halves adding up to the exact
        ''' action the service expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:identificationPinFeasib"& _ 
            "ilityCheckIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function IdentificationPinFeasibilityCheck(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal IdentificationPinFeasibilityCheckRequest As IdentificationPinFeasibilityCheckRequest) As <System.Xml.Serialization.XmlElementAttribute("IdentificationPinFeasibilityCheckResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> IdentificationPinFeasibilityCheckResponse
            ' Same single-request, single-response shape as the other checks; the cast takes the
            ' first slot of the results.
            Dim results() As Object = Me.Invoke("IdentificationPinFeasibilityCheck", New Object() {IdentificationPinFeasibilityCheckRequest})
            Return CType(results(0),IdentificationPinFeasibilityCheckResponse)
        End Function
        
        Public Overloads Sub IdentificationPinFeasibilityCheckAsync(ByVal IdentificationPinFeasibilityCheckRequest As IdentificationPinFeasibilityCheckRequest)
            Me.IdentificationPinFeasibilityCheckAsync(IdentificationPinFeasibilityCheckRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The first async call installs the handler for PIN checks; later calls find the field
        ''' already set and skip straight to InvokeAsync.
        ''' </summary>
        Public Overloads Sub IdentificationPinFeasibilityCheckAsync(ByVal IdentificationPinFeasibilityCheckRequest As IdentificationPinFeasibilityCheckRequest, ByVal userState As Object)
            If (Me.IdentificationPinFeasibilityCheckOperationCompleted Is Nothing) Then
                Me.IdentificationPinFeasibilityCheckOperationCompleted = AddressOf Me.OnIdentificationPinFeasibilityCheckOperationCompleted
            End If
            Me.InvokeAsync("IdentificationPinFeasibilityCheck", New Object() {IdentificationPinFeasibilityCheckRequest}, Me.IdentificationPinFeasibilityCheckOperationCompleted, userState)
        End Sub
        
        Private Sub OnIdentificationPinFeasibilityCheckOperationCompleted(ByVal arg As Object)
            If (Not (Me.IdentificationPinFeasibilityCheckCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Each PIN check completion raises IdentificationPinFeasibilityCheckCompleted
                ' once, with the results of exactly the call that finished.
                RaiseEvent IdentificationPinFeasibilityCheckCompleted(Me, New IdentificationPinFeasibilityCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' As with the PIN check, the action is two literals joined at compile time, and its value
        ''' must stay byte-for-byte equal to the service's action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:productIdentificationFea"& _ 
            "sibilityCheckIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ProductIdentificationFeasibilityCheck(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal ProductIdentificationFeasibilityCheckRequest As ProductIdentificationFeasibilityCheckRequest) As <System.Xml.Serialization.XmlElementAttribute("ProductIdentificationFeasibilityCheckResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ProductIdentificationFeasibilityCheckResponse
            ' The request is passed by reference inside the object array; the proxy does not copy
            ' it before serialization.
            Dim results() As Object = Me.Invoke("ProductIdentificationFeasibilityCheck", New Object() {ProductIdentificationFeasibilityCheckRequest})
            Return CType(results(0),ProductIdentificationFeasibilityCheckResponse)
        End Function
        
        Public Overloads Sub ProductIdentificationFeasibilityCheckAsync(ByVal ProductIdentificationFeasibilityCheckRequest As ProductIdentificationFeasibilityCheckRequest)
            Me.ProductIdentificationFeasibilityCheckAsync(ProductIdentificationFeasibilityCheckRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' A caller starting many product checks in a row still creates only one delegate in
        ''' ProductIdentificationFeasibilityCheckOperationCompleted for the life of this proxy.
        ''' </summary>
        Public Overloads Sub ProductIdentificationFeasibilityCheckAsync(ByVal ProductIdentificationFeasibilityCheckRequest As ProductIdentificationFeasibilityCheckRequest, ByVal userState As Object)
            If (Me.ProductIdentificationFeasibilityCheckOperationCompleted Is Nothing) Then
                Me.ProductIdentificationFeasibilityCheckOperationCompleted = AddressOf Me.OnProductIdentificationFeasibilityCheckOperationCompleted
            End If
            Me.InvokeAsync("ProductIdentificationFeasibilityCheck", New Object() {ProductIdentificationFeasibilityCheckRequest}, Me.ProductIdentificationFeasibilityCheckOperationCompleted, userState)
        End Sub
        
        Private Sub OnProductIdentificationFeasibilityCheckOperationCompleted(ByVal arg As Object)
            If (Not (Me.ProductIdentificationFeasibilityCheckCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Subscribers to ProductIdentificationFeasibilityCheckCompleted get the result on
                ' the context captured when the call was started.
                RaiseEvent ProductIdentificationFeasibilityCheckCompleted(Me, New ProductIdentificationFeasibilityCheckCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action literal is split for line length only; the runtime value is the concatenation
        ''' of both parts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:getIdentificationSerialN"& _ 
            "umberIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetIdentificationSerialNumber(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal GetIdentificationSerialNumberRequest As GetIdentificationSerialNumberRequest) As <System.Xml.Serialization.XmlElementAttribute("GetIdentificationSerialNumberResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetIdentificationSerialNumberResponse
            ' Blocking lookup through Invoke; the operation name must stay equal to
            ' GetIdentificationSerialNumber for the attribute lookup to work.
            Dim results() As Object = Me.Invoke("GetIdentificationSerialNumber", New Object() {GetIdentificationSerialNumberRequest})
            Return CType(results(0),GetIdentificationSerialNumberResponse)
        End Function
        
        Public Overloads Sub GetIdentificationSerialNumberAsync(ByVal GetIdentificationSerialNumberRequest As GetIdentificationSerialNumberRequest)
            Me.GetIdentificationSerialNumberAsync(GetIdentificationSerialNumberRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-delegate pattern as the other operations: the completion field is filled on
        ''' the first async call and reused afterwards.
        ''' </summary>
        Public Overloads Sub GetIdentificationSerialNumberAsync(ByVal GetIdentificationSerialNumberRequest As GetIdentificationSerialNumberRequest, ByVal userState As Object)
            If (Me.GetIdentificationSerialNumberOperationCompleted Is Nothing) Then
                Me.GetIdentificationSerialNumberOperationCompleted = AddressOf Me.OnGetIdentificationSerialNumberOperationCompleted
            End If
            ' The call returns immediately; the serial number reply is delivered through the
            ' stored completion delegate together with the supplied userState.
            Me.InvokeAsync("GetIdentificationSerialNumber", New Object() {GetIdentificationSerialNumberRequest}, Me.GetIdentificationSerialNumberOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
