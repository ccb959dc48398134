' Client-side SOAP calls for reading orders and for changing, cancelling, rolling back, creating
' and committing them, all built on the Invoke and InvokeAsync machinery inherited from
' SoapHttpClientProtocol. Each operation sends one request object as the bare, literal body
' element. Each also attaches the value of the AuthenticationHeaderValue member as a SOAP header,
' read at the moment the call starts. The blocking form returns the typed response. The
' asynchronous pair caches a completion delegate in a per-operation field, starts the call, and
' later raises that operation's Completed event with the results, error, cancel flag and caller
' state. Option Strict Off lets this partial file use implicit narrowing conversions and late
' binding.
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
        ''' The header attribute names a member of this class by string, and the proxy finds that
        ''' member by reflection, so the string must keep matching the member's name. The first
        ''' argument of the document-method attribute is the SOAPAction sent with the request; it is
        ''' not the method name passed to Invoke. Literal use with Bare style makes the request
        ''' object itself the body element, named and namespaced by the parameter's XmlElement
        ''' attribute. The reply must carry the element named in the return attribute.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:getOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetOrder(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal GetOrderRequest As DALTALIN.SalesService.GetOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("GetOrderResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.GetOrderResponse
            ' Invoke looks up this method's SOAP metadata by the name string, so that string has
            ' to equal the method name exactly. Invoke serializes the one-element argument array,
            ' posts it, and deserializes the reply into an array whose element 0 is the response
            ' body. A SOAP fault comes back as a thrown SoapException, not as a response object,
            ' and the blocking wait is bounded by the inherited Timeout.
            Return CType(MyBase.Invoke("GetOrder", New Object() {GetOrderRequest})(0),DALTALIN.SalesService.GetOrderResponse)
        End Function
        
        ''' <summary>
        ''' Starts the call with no caller state, so the Completed handler sees UserState as Nothing
        ''' and cannot use the state to tell overlapping GetOrder calls apart.
        ''' </summary>
        Public Overloads Sub GetOrderAsync(ByVal GetOrderRequest As DALTALIN.SalesService.GetOrderRequest)
            Me.GetOrderAsync(GetOrderRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns without waiting for the reply. The caller state is carried unchanged to the
        ''' Completed event, and it is also the value CancelAsync uses to pick out this call.
        ''' </summary>
        Public Overloads Sub GetOrderAsync(ByVal GetOrderRequest As DALTALIN.SalesService.GetOrderRequest, ByVal userState As Object)
            ' The delegate is created on first use and kept in the field, so later calls reuse one
            ' instance instead of allocating a new one each time. The only value this code stores
            ' there is the completion method below.
            If (Me.GetOrderOperationCompleted Is Nothing) Then
                Me.GetOrderOperationCompleted = AddressOf Me.OnGetOrderOperationCompleted
            End If
            ' InvokeAsync returns at once. When the reply, a fault or a cancellation arrives, it
            ' calls the cached delegate with InvokeCompletedEventArgs, posted through the
            ' synchronization context captured when the call started, so a UI caller receives the
            ' callback on its own thread.
            Me.InvokeAsync("GetOrder", New Object() {GetOrderRequest}, Me.GetOrderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per asynchronous GetOrder call, whether the call succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnGetOrderOperationCompleted(ByVal arg As Object)
            ' GetOrderCompletedEvent is the backing delegate that Visual Basic generates for the
            ' GetOrderCompleted event; it is Nothing while no handler is attached, and then the
            ' outcome is dropped without building event arguments. The check runs at completion,
            ' not at start, so a handler added while the call is in flight still receives it.
            If (Not (Me.GetOrderCompletedEvent) Is Nothing) Then
                ' The parameter is typed Object only because the callback signature requires it;
                ' InvokeAsync hands over InvokeCompletedEventArgs, which is what the cast expects.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' All four values are forwarded as received. When Error is set or Cancelled is
                ' true, Results carries no response to read, so a handler checks those first.
                ' Example: GetOrderAsync(req, 7) ending normally raises the event with Error
                ' Nothing, Cancelled False and UserState 7.
                RaiseEvent GetOrderCompleted(Me, New DALTALIN.SalesService.GetOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same header and bare literal binding as GetOrder; only the SOAPAction and the
        ''' message types differ, and the server tells the operations apart by that action and by
        ''' the body element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:updateOrderAttributesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateOrderAttributes(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal UpdateOrderAttributesRequest As DALTALIN.SalesService.UpdateOrderAttributesRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateOrderAttributesResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.UpdateOrderAttributesResponse
            ' The name string must stay equal to the method name for Invoke to find these
            ' attributes; element 0 of the reply array is cast to the attribute-update response.
            Return CType(MyBase.Invoke("UpdateOrderAttributes", New Object() {UpdateOrderAttributesRequest})(0),DALTALIN.SalesService.UpdateOrderAttributesResponse)
        End Function
        
        Public Overloads Sub UpdateOrderAttributesAsync(ByVal UpdateOrderAttributesRequest As DALTALIN.SalesService.UpdateOrderAttributesRequest)
            Me.UpdateOrderAttributesAsync(UpdateOrderAttributesRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses the same lazy delegate caching as GetOrderAsync, but with this operation's own
        ''' field, so its completion is routed only to the handler below.
        ''' </summary>
        Public Overloads Sub UpdateOrderAttributesAsync(ByVal UpdateOrderAttributesRequest As DALTALIN.SalesService.UpdateOrderAttributesRequest, ByVal userState As Object)
            If (Me.UpdateOrderAttributesOperationCompleted Is Nothing) Then
                Me.UpdateOrderAttributesOperationCompleted = AddressOf Me.OnUpdateOrderAttributesOperationCompleted
            End If
            Me.InvokeAsync("UpdateOrderAttributes", New Object() {UpdateOrderAttributesRequest}, Me.UpdateOrderAttributesOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateOrderAttributesOperationCompleted(ByVal arg As Object)
            ' A subscriber count of zero means no event arguments are allocated; the outcome,
            ' including any Error, is then silently discarded.
            If (Not (Me.UpdateOrderAttributesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments receive the raw Results array; how the response is
                ' exposed to handlers is decided by that class.
                RaiseEvent UpdateOrderAttributesCompleted(Me, New DALTALIN.SalesService.UpdateOrderAttributesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Item-level counterpart of UpdateOrderAttributes with its own request and response types;
        ''' the binding settings are identical, so the request object alone determines what is sent
        ''' as the body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:updateOrderItemAttributesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateOrderItemAttributes(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal UpdateOrderItemAttributesRequest As DALTALIN.SalesService.UpdateOrderItemAttributesRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateOrderItemAttributesResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.UpdateOrderItemAttributesResponse
            ' A fault from the service surfaces here as an exception on the calling thread rather
            ' than as a response with an error field.
            Return CType(MyBase.Invoke("UpdateOrderItemAttributes", New Object() {UpdateOrderItemAttributesRequest})(0),DALTALIN.SalesService.UpdateOrderItemAttributesResponse)
        End Function
        
        Public Overloads Sub UpdateOrderItemAttributesAsync(ByVal UpdateOrderItemAttributesRequest As DALTALIN.SalesService.UpdateOrderItemAttributesRequest)
            Me.UpdateOrderItemAttributesAsync(UpdateOrderItemAttributesRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each operation keeps a separate delegate field, so completion of this call can raise
        ''' only UpdateOrderItemAttributesCompleted and never another operation's event.
        ''' </summary>
        Public Overloads Sub UpdateOrderItemAttributesAsync(ByVal UpdateOrderItemAttributesRequest As DALTALIN.SalesService.UpdateOrderItemAttributesRequest, ByVal userState As Object)
            If (Me.UpdateOrderItemAttributesOperationCompleted Is Nothing) Then
                Me.UpdateOrderItemAttributesOperationCompleted = AddressOf Me.OnUpdateOrderItemAttributesOperationCompleted
            End If
            Me.InvokeAsync("UpdateOrderItemAttributes", New Object() {UpdateOrderItemAttributesRequest}, Me.UpdateOrderItemAttributesOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateOrderItemAttributesOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, the outcome is dropped here and nothing else observes
            ' it.
            If (Not (Me.UpdateOrderItemAttributesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is the value given to the two-argument overload, or Nothing when the
                ' one-argument overload was used.
                RaiseEvent UpdateOrderItemAttributesCompleted(Me, New DALTALIN.SalesService.UpdateOrderItemAttributesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAPAction for the ticket-item attribute update; the request and response elements live
        ''' in the messages namespace named on the parameter and the return value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:updateTicketItemAttributesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateTicketItemAttributes(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal UpdateTicketItemAttributesRequest As DALTALIN.SalesService.UpdateTicketItemAttributesRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateTicketItemAttributesResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.UpdateTicketItemAttributesResponse
            ' Blocks the calling thread for the whole HTTP round trip, up to the Timeout inherited
            ' from the base proxy.
            Return CType(MyBase.Invoke("UpdateTicketItemAttributes", New Object() {UpdateTicketItemAttributesRequest})(0),DALTALIN.SalesService.UpdateTicketItemAttributesResponse)
        End Function
        
        Public Overloads Sub UpdateTicketItemAttributesAsync(ByVal UpdateTicketItemAttributesRequest As DALTALIN.SalesService.UpdateTicketItemAttributesRequest)
            Me.UpdateTicketItemAttributesAsync(UpdateTicketItemAttributesRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Two threads can both pass the null check at once; each stores a delegate to the same
        ''' method, so either stored value routes completion the same way.
        ''' </summary>
        Public Overloads Sub UpdateTicketItemAttributesAsync(ByVal UpdateTicketItemAttributesRequest As DALTALIN.SalesService.UpdateTicketItemAttributesRequest, ByVal userState As Object)
            If (Me.UpdateTicketItemAttributesOperationCompleted Is Nothing) Then
                Me.UpdateTicketItemAttributesOperationCompleted = AddressOf Me.OnUpdateTicketItemAttributesOperationCompleted
            End If
            Me.InvokeAsync("UpdateTicketItemAttributes", New Object() {UpdateTicketItemAttributesRequest}, Me.UpdateTicketItemAttributesOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateTicketItemAttributesOperationCompleted(ByVal arg As Object)
            ' The event's backing delegate is read at completion time; handlers added or removed
            ' before this point decide who receives the outcome.
            If (Not (Me.UpdateTicketItemAttributesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent UpdateTicketItemAttributesCompleted(Me, New DALTALIN.SalesService.UpdateTicketItemAttributesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAPAction for order cancellation; the body is the CancelOrderRequest element itself,
        ''' not a wrapper element named after the method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:cancelOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelOrder(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CancelOrderRequest As DALTALIN.SalesService.CancelOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelOrderResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.CancelOrderResponse
            ' The cast assumes the reply deserialized to CancelOrderResponse; any fault was
            ' already thrown by Invoke before this point.
            Return CType(MyBase.Invoke("CancelOrder", New Object() {CancelOrderRequest})(0),DALTALIN.SalesService.CancelOrderResponse)
        End Function
        
        Public Overloads Sub CancelOrderAsync(ByVal CancelOrderRequest As DALTALIN.SalesService.CancelOrderRequest)
            Me.CancelOrderAsync(CancelOrderRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Trace: CancelOrderAsync(req, "a") stores the delegate on first use, queues CancelOrder
        ''' with state "a", and later OnCancelOrderOperationCompleted raises CancelOrderCompleted
        ''' with UserState "a".
        ''' </summary>
        Public Overloads Sub CancelOrderAsync(ByVal CancelOrderRequest As DALTALIN.SalesService.CancelOrderRequest, ByVal userState As Object)
            If (Me.CancelOrderOperationCompleted Is Nothing) Then
                Me.CancelOrderOperationCompleted = AddressOf Me.OnCancelOrderOperationCompleted
            End If
            Me.InvokeAsync("CancelOrder", New Object() {CancelOrderRequest}, Me.CancelOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelOrderOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to CancelOrderCompleted, the asynchronous outcome is never
            ' reported to the caller.
            If (Not (Me.CancelOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelOrderCompleted(Me, New DALTALIN.SalesService.CancelOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Rollback request bound with the same authentication header and bare literal body as the
        ''' other operations in this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:rollbackOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RollbackOrder(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal RollbackOrderRequest As DALTALIN.SalesService.RollbackOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("RollbackOrderResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.RollbackOrderResponse
            ' Returns the deserialized RollbackOrderResponse from slot 0 of the reply array.
            Return CType(MyBase.Invoke("RollbackOrder", New Object() {RollbackOrderRequest})(0),DALTALIN.SalesService.RollbackOrderResponse)
        End Function
        
        Public Overloads Sub RollbackOrderAsync(ByVal RollbackOrderRequest As DALTALIN.SalesService.RollbackOrderRequest)
            Me.RollbackOrderAsync(RollbackOrderRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The caller state passed here is the value CancelAsync must receive to abort this
        ''' particular rollback call.
        ''' </summary>
        Public Overloads Sub RollbackOrderAsync(ByVal RollbackOrderRequest As DALTALIN.SalesService.RollbackOrderRequest, ByVal userState As Object)
            If (Me.RollbackOrderOperationCompleted Is Nothing) Then
                Me.RollbackOrderOperationCompleted = AddressOf Me.OnRollbackOrderOperationCompleted
            End If
            Me.InvokeAsync("RollbackOrder", New Object() {RollbackOrderRequest}, Me.RollbackOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnRollbackOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.RollbackOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is true when the call was aborted through CancelAsync with this call's
                ' state before a reply arrived.
                RaiseEvent RollbackOrderCompleted(Me, New DALTALIN.SalesService.RollbackOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAPAction for deleting a consumption item; the header member named here is shared by
        ''' every operation in the class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:deleteConsumptionItemIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteConsumptionItem(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal DeleteConsumptionItemRequest As DALTALIN.SalesService.DeleteConsumptionItemRequest) As <System.Xml.Serialization.XmlElementAttribute("DeleteConsumptionItemResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.DeleteConsumptionItemResponse
            ' The string given to Invoke must match DeleteConsumptionItem exactly, or Invoke
            ' cannot locate this method's binding attributes.
            Return CType(MyBase.Invoke("DeleteConsumptionItem", New Object() {DeleteConsumptionItemRequest})(0),DALTALIN.SalesService.DeleteConsumptionItemResponse)
        End Function
        
        Public Overloads Sub DeleteConsumptionItemAsync(ByVal DeleteConsumptionItemRequest As DALTALIN.SalesService.DeleteConsumptionItemRequest)
            Me.DeleteConsumptionItemAsync(DeleteConsumptionItemRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The field is checked before each call, so only the first asynchronous delete allocates
        ''' the completion delegate.
        ''' </summary>
        Public Overloads Sub DeleteConsumptionItemAsync(ByVal DeleteConsumptionItemRequest As DALTALIN.SalesService.DeleteConsumptionItemRequest, ByVal userState As Object)
            If (Me.DeleteConsumptionItemOperationCompleted Is Nothing) Then
                Me.DeleteConsumptionItemOperationCompleted = AddressOf Me.OnDeleteConsumptionItemOperationCompleted
            End If
            Me.InvokeAsync("DeleteConsumptionItem", New Object() {DeleteConsumptionItemRequest}, Me.DeleteConsumptionItemOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteConsumptionItemOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteConsumptionItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array, Error and Cancelled flag go straight into the typed
                ' arguments; nothing here inspects them.
                RaiseEvent DeleteConsumptionItemCompleted(Me, New DALTALIN.SalesService.DeleteConsumptionItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancellation call for reserved orders, carrying its own request and response types but
        ''' the same header and binding style.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:cancelReservedOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelReservedOrder(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CancelReservedOrderRequest As DALTALIN.SalesService.CancelReservedOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelReservedOrderResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.CancelReservedOrderResponse
            ' The blocking result is the CancelReservedOrderResponse taken from element 0 of the
            ' reply array.
            Return CType(MyBase.Invoke("CancelReservedOrder", New Object() {CancelReservedOrderRequest})(0),DALTALIN.SalesService.CancelReservedOrderResponse)
        End Function
        
        Public Overloads Sub CancelReservedOrderAsync(ByVal CancelReservedOrderRequest As DALTALIN.SalesService.CancelReservedOrderRequest)
            Me.CancelReservedOrderAsync(CancelReservedOrderRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Overlapping calls with distinct states can be told apart in the handler by UserState.
        ''' </summary>
        Public Overloads Sub CancelReservedOrderAsync(ByVal CancelReservedOrderRequest As DALTALIN.SalesService.CancelReservedOrderRequest, ByVal userState As Object)
            If (Me.CancelReservedOrderOperationCompleted Is Nothing) Then
                Me.CancelReservedOrderOperationCompleted = AddressOf Me.OnCancelReservedOrderOperationCompleted
            End If
            Me.InvokeAsync("CancelReservedOrder", New Object() {CancelReservedOrderRequest}, Me.CancelReservedOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelReservedOrderOperationCompleted(ByVal arg As Object)
            ' The event is raised on the context captured when CancelReservedOrderAsync was
            ' called, because InvokeAsync posts this callback there.
            If (Not (Me.CancelReservedOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelReservedOrderCompleted(Me, New DALTALIN.SalesService.CancelReservedOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAPAction for committing a reserved order; the body element is the
        ''' CommitReservedOrderRequest in the messages namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:commitReservedOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CommitReservedOrder(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CommitReservedOrderRequest As DALTALIN.SalesService.CommitReservedOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("CommitReservedOrderResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.CommitReservedOrderResponse
            ' Any transport failure or SOAP fault is thrown from Invoke, so this cast runs only on
            ' a deserialized reply.
            Return CType(MyBase.Invoke("CommitReservedOrder", New Object() {CommitReservedOrderRequest})(0),DALTALIN.SalesService.CommitReservedOrderResponse)
        End Function
        
        Public Overloads Sub CommitReservedOrderAsync(ByVal CommitReservedOrderRequest As DALTALIN.SalesService.CommitReservedOrderRequest)
            Me.CommitReservedOrderAsync(CommitReservedOrderRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same flow as the other asynchronous starters: cache the delegate once, then queue the
        ''' call with the caller state.
        ''' </summary>
        Public Overloads Sub CommitReservedOrderAsync(ByVal CommitReservedOrderRequest As DALTALIN.SalesService.CommitReservedOrderRequest, ByVal userState As Object)
            If (Me.CommitReservedOrderOperationCompleted Is Nothing) Then
                Me.CommitReservedOrderOperationCompleted = AddressOf Me.OnCommitReservedOrderOperationCompleted
            End If
            Me.InvokeAsync("CommitReservedOrder", New Object() {CommitReservedOrderRequest}, Me.CommitReservedOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnCommitReservedOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.CommitReservedOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the proxy itself as sender, so one handler can serve
                ' several proxy instances.
                RaiseEvent CommitReservedOrderCompleted(Me, New DALTALIN.SalesService.CommitReservedOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-item cancellation; its plural form below takes a different request type under a
        ''' different SOAPAction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:cancelOrderItemIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelOrderItem(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CancelOrderItemRequest As DALTALIN.SalesService.CancelOrderItemRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelOrderItemResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.CancelOrderItemResponse
            ' Returns the CancelOrderItemResponse from slot 0 of the reply array.
            Return CType(MyBase.Invoke("CancelOrderItem", New Object() {CancelOrderItemRequest})(0),DALTALIN.SalesService.CancelOrderItemResponse)
        End Function
        
        Public Overloads Sub CancelOrderItemAsync(ByVal CancelOrderItemRequest As DALTALIN.SalesService.CancelOrderItemRequest)
            Me.CancelOrderItemAsync(CancelOrderItemRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Because the delegate field is per operation, a CancelOrderItem completion never reaches
        ''' CancelOrderItemsCompleted, despite the similar names.
        ''' </summary>
        Public Overloads Sub CancelOrderItemAsync(ByVal CancelOrderItemRequest As DALTALIN.SalesService.CancelOrderItemRequest, ByVal userState As Object)
            If (Me.CancelOrderItemOperationCompleted Is Nothing) Then
                Me.CancelOrderItemOperationCompleted = AddressOf Me.OnCancelOrderItemOperationCompleted
            End If
            Me.InvokeAsync("CancelOrderItem", New Object() {CancelOrderItemRequest}, Me.CancelOrderItemOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelOrderItemOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelOrderItemCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error holds the exception from the failed call, and Results is not meaningful in
                ' that case.
                RaiseEvent CancelOrderItemCompleted(Me, New DALTALIN.SalesService.CancelOrderItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Multi-item cancellation, bound like the rest with the authentication header and a bare
        ''' literal body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:cancelOrderItemsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelOrderItems(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CancelOrderItemsRequest As DALTALIN.SalesService.CancelOrderItemsRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelOrderItemsResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.CancelOrderItemsResponse
            ' The name string CancelOrderItems differs from CancelOrderItem by one letter, and
            ' each must match its own method exactly.
            Return CType(MyBase.Invoke("CancelOrderItems", New Object() {CancelOrderItemsRequest})(0),DALTALIN.SalesService.CancelOrderItemsResponse)
        End Function
        
        Public Overloads Sub CancelOrderItemsAsync(ByVal CancelOrderItemsRequest As DALTALIN.SalesService.CancelOrderItemsRequest)
            Me.CancelOrderItemsAsync(CancelOrderItemsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The request object is wrapped in a one-element array because InvokeAsync takes the
        ''' parameters as an Object array.
        ''' </summary>
        Public Overloads Sub CancelOrderItemsAsync(ByVal CancelOrderItemsRequest As DALTALIN.SalesService.CancelOrderItemsRequest, ByVal userState As Object)
            If (Me.CancelOrderItemsOperationCompleted Is Nothing) Then
                Me.CancelOrderItemsOperationCompleted = AddressOf Me.OnCancelOrderItemsOperationCompleted
            End If
            Me.InvokeAsync("CancelOrderItems", New Object() {CancelOrderItemsRequest}, Me.CancelOrderItemsOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelOrderItemsOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelOrderItemsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers attached to CancelOrderItemsCompleted receive only the outcomes of this
                ' operation.
                RaiseEvent CancelOrderItemsCompleted(Me, New DALTALIN.SalesService.CancelOrderItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Ticket-item cancellation with its own SOAPAction; the request element name comes from
        ''' the parameter name, CancelTicketOrderItemsRequest.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:cancelTicketOrderItemsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelTicketOrderItems(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CancelTicketOrderItemsRequest As DALTALIN.SalesService.CancelTicketOrderItemsRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelTicketOrderItemsResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.CancelTicketOrderItemsResponse
            ' Returns the CancelTicketOrderItemsResponse deserialized from element 0 of the reply.
            Return CType(MyBase.Invoke("CancelTicketOrderItems", New Object() {CancelTicketOrderItemsRequest})(0),DALTALIN.SalesService.CancelTicketOrderItemsResponse)
        End Function
        
        Public Overloads Sub CancelTicketOrderItemsAsync(ByVal CancelTicketOrderItemsRequest As DALTALIN.SalesService.CancelTicketOrderItemsRequest)
            Me.CancelTicketOrderItemsAsync(CancelTicketOrderItemsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' With the one-argument overload, UserState is Nothing, and CancelAsync then has no
        ''' distinct state with which to single out this call.
        ''' </summary>
        Public Overloads Sub CancelTicketOrderItemsAsync(ByVal CancelTicketOrderItemsRequest As DALTALIN.SalesService.CancelTicketOrderItemsRequest, ByVal userState As Object)
            If (Me.CancelTicketOrderItemsOperationCompleted Is Nothing) Then
                Me.CancelTicketOrderItemsOperationCompleted = AddressOf Me.OnCancelTicketOrderItemsOperationCompleted
            End If
            Me.InvokeAsync("CancelTicketOrderItems", New Object() {CancelTicketOrderItemsRequest}, Me.CancelTicketOrderItemsOperationCompleted, userState)
        End Sub
        
        Private Sub OnCancelTicketOrderItemsOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelTicketOrderItemsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are forwarded unchanged to the typed
                ' event arguments.
                RaiseEvent CancelTicketOrderItemsCompleted(Me, New DALTALIN.SalesService.CancelTicketOrderItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SOAPAction for creating a reserved order; the header and binding settings match every
        ''' other operation in this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:createReservedOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreateReservedOrder(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CreateReservedOrderRequest As DALTALIN.SalesService.CreateReservedOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("CreateReservedOrderResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.CreateReservedOrderResponse
            ' The blocking form waits for the reply and returns the typed
            ' CreateReservedOrderResponse from slot 0.
            Return CType(MyBase.Invoke("CreateReservedOrder", New Object() {CreateReservedOrderRequest})(0),DALTALIN.SalesService.CreateReservedOrderResponse)
        End Function
        
        Public Overloads Sub CreateReservedOrderAsync(ByVal CreateReservedOrderRequest As DALTALIN.SalesService.CreateReservedOrderRequest)
            Me.CreateReservedOrderAsync(CreateReservedOrderRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The delegate field is set once and then reused by every later asynchronous create on
        ''' this proxy instance.
        ''' </summary>
        Public Overloads Sub CreateReservedOrderAsync(ByVal CreateReservedOrderRequest As DALTALIN.SalesService.CreateReservedOrderRequest, ByVal userState As Object)
            If (Me.CreateReservedOrderOperationCompleted Is Nothing) Then
                Me.CreateReservedOrderOperationCompleted = AddressOf Me.OnCreateReservedOrderOperationCompleted
            End If
            Me.InvokeAsync("CreateReservedOrder", New Object() {CreateReservedOrderRequest}, Me.CreateReservedOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateReservedOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateReservedOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Nothing is raised unless a handler is attached to CreateReservedOrderCompleted
                ' at completion time.
                RaiseEvent CreateReservedOrderCompleted(Me, New DALTALIN.SalesService.CreateReservedOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Update call for a reserved order, using the same authentication header and bare literal
        ''' binding as the other operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:updateReservedOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateReservedOrder(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal UpdateReservedOrderRequest As DALTALIN.SalesService.UpdateReservedOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateReservedOrderResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DALTALIN.SalesService.UpdateReservedOrderResponse
            ' Invoke finds this method's attributes through the name string, posts the request,
            ' and returns the reply whose element 0 is cast to UpdateReservedOrderResponse; a
            ' fault is thrown instead of returned.
            Return CType(MyBase.Invoke("UpdateReservedOrder", New Object() {UpdateReservedOrderRequest})(0),DALTALIN.SalesService.UpdateReservedOrderResponse)
        End Function
        
    End Class
    
End Namespace
