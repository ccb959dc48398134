' Client-side SOAP operations for creating, reserving, cancelling and staging sales orders with
' payments, plus an e-ticket lookup, all built on the base SoapHttpClientProtocol. The operations
' follow one pattern: a blocking method hands the request object to Invoke under the operation
' name and casts the first element of the returned array. Alongside it, an Async overload pair
' calls InvokeAsync with a completion delegate created on first use, and a private
' On...OperationCompleted handler turns the framework's InvokeCompletedEventArgs into an
' operation-specific event. Every operation is marked to send the AuthenticationHeaderValue member
' as a SOAP header, so that member is state shared by all calls on one proxy instance. Nothing
' here enforces an order among the calls.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService
    
    Partial Public Class TorvozoSalesServicev16
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Completion callback that InvokeAsync reaches when a GetIdentificationSerialNumber call
        ''' finishes; it receives the framework's completion data as a plain Object.
        ''' </summary>
        Private Sub OnGetIdentificationSerialNumberOperationCompleted(ByVal arg As Object)
            ' GetIdentificationSerialNumberCompletedEvent is the backing delegate Visual Basic
            ' creates for the event, so it is Nothing until a handler subscribes. With no
            ' subscriber the result, including any error or cancellation, is discarded without
            ' notice.
            If (Not (Me.GetIdentificationSerialNumberCompletedEvent) Is Nothing) Then
                ' The base class passes InvokeCompletedEventArgs here; a different argument type
                ' would make this cast throw InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed through unchanged, so a
                ' handler must check Error and Cancelled before reading a result, and can use
                ' UserState to match this completion to the call that started it.
                RaiseEvent GetIdentificationSerialNumberCompleted(Me, New GetIdentificationSerialNumberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SoapHeader attribute makes the framework serialize the AuthenticationHeaderValue
        ''' member into the envelope header on this call. SoapParameterStyle.Bare puts the request
        ''' object itself in the body as a single element, qualified by the salesmsgs namespace,
        ''' rather than inside an operation wrapper.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:createOrderWithPaymentsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreateOrderWithPayments(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CreateOrderWithPaymentsRequest As CreateOrderWithPaymentsRequest) As <System.Xml.Serialization.XmlElementAttribute("CreateOrderWithPaymentsResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CreateOrderWithPaymentsResponse
            ' Invoke blocks until the HTTP exchange completes. A SOAP fault surfaces as a
            ' SoapException and a transport failure as a WebException, so both propagate to the
            ' caller instead of coming back as a result.
            Dim results() As Object = Me.Invoke("CreateOrderWithPayments", New Object() {CreateOrderWithPaymentsRequest})
            ' Invoke returns the deserialized return values as an array; with a single return
            ' value the response object sits at index 0.
            Return CType(results(0),CreateOrderWithPaymentsResponse)
        End Function
        
        ''' <summary>
        ''' Convenience overload that starts the call with no user state, which leaves a caller
        ''' unable to tell apart several of these calls running at once.
        ''' </summary>
        Public Overloads Sub CreateOrderWithPaymentsAsync(ByVal CreateOrderWithPaymentsRequest As CreateOrderWithPaymentsRequest)
            ' Delegates to the two-argument overload so the delegate setup and the InvokeAsync
            ' call live in one place.
            Me.CreateOrderWithPaymentsAsync(CreateOrderWithPaymentsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns as soon as the request is queued. The outcome arrives later through the
        ''' CreateOrderWithPaymentsCompleted event, and userState is handed back in the event
        ''' arguments.
        ''' </summary>
        Public Overloads Sub CreateOrderWithPaymentsAsync(ByVal CreateOrderWithPaymentsRequest As CreateOrderWithPaymentsRequest, ByVal userState As Object)
            ' The completion delegate is built on the first async call and kept in the field, so
            ' later calls reuse the same SendOrPostCallback instead of allocating a new one.
            If (Me.CreateOrderWithPaymentsOperationCompleted Is Nothing) Then
                Me.CreateOrderWithPaymentsOperationCompleted = AddressOf Me.OnCreateOrderWithPaymentsOperationCompleted
            End If
            ' InvokeAsync captures the caller's synchronization context, so in a UI application
            ' the completion handler runs on the thread that started the call.
            Me.InvokeAsync("CreateOrderWithPayments", New Object() {CreateOrderWithPaymentsRequest}, Me.CreateOrderWithPaymentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs after the asynchronous CreateOrderWithPayments exchange ends, whether it succeeded,
        ''' faulted or was cancelled.
        ''' </summary>
        Private Sub OnCreateOrderWithPaymentsOperationCompleted(ByVal arg As Object)
            ' A missing subscriber is tested explicitly here, so starting the async call without
            ' first attaching a handler loses the response.
            If (Not (Me.CreateOrderWithPaymentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments wrap the raw results array; the error, cancel flag and
                ' user state pass through unchanged from the framework arguments.
                RaiseEvent CreateOrderWithPaymentsCompleted(Me, New CreateOrderWithPaymentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same header and Bare, Literal binding as the other operations; the SOAP action literal
        ''' is split across two concatenated strings, which joins into one value at compile time.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:createReservedOrderWithPaymen"& _ 
            "tsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreateReservedOrderWithPayments(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CreateReservedOrderWithPaymentsRequest As CreateReservedOrderWithPaymentsRequest) As <System.Xml.Serialization.XmlElementAttribute("CreateReservedOrderWithPaymentsResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CreateReservedOrderWithPaymentsResponse
            ' The operation name passed to Invoke must match this method's own name, because the
            ' base class looks up the method's SOAP metadata by that name.
            Dim results() As Object = Me.Invoke("CreateReservedOrderWithPayments", New Object() {CreateReservedOrderWithPaymentsRequest})
            Return CType(results(0),CreateReservedOrderWithPaymentsResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state to the two-argument overload.
        ''' </summary>
        Public Overloads Sub CreateReservedOrderWithPaymentsAsync(ByVal CreateReservedOrderWithPaymentsRequest As CreateReservedOrderWithPaymentsRequest)
            Me.CreateReservedOrderWithPaymentsAsync(CreateReservedOrderWithPaymentsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Uses its own completion field and handler, so completions of this operation never raise
        ''' the events of the unreserved create call.
        ''' </summary>
        Public Overloads Sub CreateReservedOrderWithPaymentsAsync(ByVal CreateReservedOrderWithPaymentsRequest As CreateReservedOrderWithPaymentsRequest, ByVal userState As Object)
            If (Me.CreateReservedOrderWithPaymentsOperationCompleted Is Nothing) Then
                Me.CreateReservedOrderWithPaymentsOperationCompleted = AddressOf Me.OnCreateReservedOrderWithPaymentsOperationCompleted
            End If
            Me.InvokeAsync("CreateReservedOrderWithPayments", New Object() {CreateReservedOrderWithPaymentsRequest}, Me.CreateReservedOrderWithPaymentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises CreateReservedOrderWithPaymentsCompleted only when some handler is attached;
        ''' otherwise the result is dropped.
        ''' </summary>
        Private Sub OnCreateReservedOrderWithPaymentsOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateReservedOrderWithPaymentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateReservedOrderWithPaymentsCompleted(Me, New CreateReservedOrderWithPaymentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Header and encoding settings match the other operations; the response is read as the
        ''' CancelOrderWithPaymentsResponse element in the salesmsgs namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:cancelOrderWithPaymentsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelOrderWithPayments(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CancelOrderWithPaymentsRequest As CancelOrderWithPaymentsRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelOrderWithPaymentsResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CancelOrderWithPaymentsResponse
            ' Blocking call; the request object is the sole element of the parameter array,
            ' matching the Bare style that sends one body element.
            Dim results() As Object = Me.Invoke("CancelOrderWithPayments", New Object() {CancelOrderWithPaymentsRequest})
            Return CType(results(0),CancelOrderWithPaymentsResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state to the two-argument overload.
        ''' </summary>
        Public Overloads Sub CancelOrderWithPaymentsAsync(ByVal CancelOrderWithPaymentsRequest As CancelOrderWithPaymentsRequest)
            Me.CancelOrderWithPaymentsAsync(CancelOrderWithPaymentsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Several cancellations can be in flight at once; distinct userState values let the
        ''' completion handler tell them apart.
        ''' </summary>
        Public Overloads Sub CancelOrderWithPaymentsAsync(ByVal CancelOrderWithPaymentsRequest As CancelOrderWithPaymentsRequest, ByVal userState As Object)
            If (Me.CancelOrderWithPaymentsOperationCompleted Is Nothing) Then
                Me.CancelOrderWithPaymentsOperationCompleted = AddressOf Me.OnCancelOrderWithPaymentsOperationCompleted
            End If
            Me.InvokeAsync("CancelOrderWithPayments", New Object() {CancelOrderWithPaymentsRequest}, Me.CancelOrderWithPaymentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Maps the framework completion arguments onto CancelOrderWithPaymentsCompletedEventArgs
        ''' when a handler is present.
        ''' </summary>
        Private Sub OnCancelOrderWithPaymentsOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelOrderWithPaymentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelOrderWithPaymentsCompleted(Me, New CancelOrderWithPaymentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels selected items of an order rather than the whole order; the request carries the
        ''' item selection and is sent as one Bare body element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:cancelOrderItemsWithPayments"& _ 
            "In", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelOrderItemsWithPayments(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CancelOrderItemsWithPaymentsRequest As CancelOrderItemsWithPaymentsRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelOrderItemsWithPaymentsResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CancelOrderItemsWithPaymentsResponse
            ' A fault from the service is raised as an exception here, not returned inside the
            ' response object.
            Dim results() As Object = Me.Invoke("CancelOrderItemsWithPayments", New Object() {CancelOrderItemsWithPaymentsRequest})
            Return CType(results(0),CancelOrderItemsWithPaymentsResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state to the two-argument overload.
        ''' </summary>
        Public Overloads Sub CancelOrderItemsWithPaymentsAsync(ByVal CancelOrderItemsWithPaymentsRequest As CancelOrderItemsWithPaymentsRequest)
            Me.CancelOrderItemsWithPaymentsAsync(CancelOrderItemsWithPaymentsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Lazily wires OnCancelOrderItemsWithPaymentsOperationCompleted, then queues the call
        ''' without waiting.
        ''' </summary>
        Public Overloads Sub CancelOrderItemsWithPaymentsAsync(ByVal CancelOrderItemsWithPaymentsRequest As CancelOrderItemsWithPaymentsRequest, ByVal userState As Object)
            If (Me.CancelOrderItemsWithPaymentsOperationCompleted Is Nothing) Then
                Me.CancelOrderItemsWithPaymentsOperationCompleted = AddressOf Me.OnCancelOrderItemsWithPaymentsOperationCompleted
            End If
            Me.InvokeAsync("CancelOrderItemsWithPayments", New Object() {CancelOrderItemsWithPaymentsRequest}, Me.CancelOrderItemsWithPaymentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' With no subscriber to CancelOrderItemsWithPaymentsCompleted the outcome is dropped,
        ''' including any fault in Error.
        ''' </summary>
        Private Sub OnCancelOrderItemsWithPaymentsOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelOrderItemsWithPaymentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelOrderItemsWithPaymentsCompleted(Me, New CancelOrderItemsWithPaymentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Single-item counterpart of CancelOrderItemsWithPayments, with its own request and
        ''' response types and a SOAP action split across two literals.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:cancelOrderItemWithPaymentsI"& _ 
            "n", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelOrderItemWithPayments(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CancelOrderItemWithPaymentsRequest As CancelOrderItemWithPaymentsRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelOrderItemWithPaymentsResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CancelOrderItemWithPaymentsResponse
            ' Response comes back at index 0 of the results array and is cast to
            ' CancelOrderItemWithPaymentsResponse.
            Dim results() As Object = Me.Invoke("CancelOrderItemWithPayments", New Object() {CancelOrderItemWithPaymentsRequest})
            Return CType(results(0),CancelOrderItemWithPaymentsResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state to the two-argument overload.
        ''' </summary>
        Public Overloads Sub CancelOrderItemWithPaymentsAsync(ByVal CancelOrderItemWithPaymentsRequest As CancelOrderItemWithPaymentsRequest)
            Me.CancelOrderItemWithPaymentsAsync(CancelOrderItemWithPaymentsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps a separate delegate field from the plural item-cancel operation, so the two never
        ''' share completion handling.
        ''' </summary>
        Public Overloads Sub CancelOrderItemWithPaymentsAsync(ByVal CancelOrderItemWithPaymentsRequest As CancelOrderItemWithPaymentsRequest, ByVal userState As Object)
            If (Me.CancelOrderItemWithPaymentsOperationCompleted Is Nothing) Then
                Me.CancelOrderItemWithPaymentsOperationCompleted = AddressOf Me.OnCancelOrderItemWithPaymentsOperationCompleted
            End If
            Me.InvokeAsync("CancelOrderItemWithPayments", New Object() {CancelOrderItemWithPaymentsRequest}, Me.CancelOrderItemWithPaymentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the completion into CancelOrderItemWithPaymentsCompletedEventArgs for any
        ''' subscribed handler.
        ''' </summary>
        Private Sub OnCancelOrderItemWithPaymentsOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelOrderItemWithPaymentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelOrderItemWithPaymentsCompleted(Me, New CancelOrderItemWithPaymentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Counterpart of CancelOrderWithPayments for reserved orders, with distinct request and
        ''' response element names in the salesmsgs namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:cancelReservedOrderWithPaymen"& _ 
            "tsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelReservedOrderWithPayments(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CancelReservedOrderWithPaymentsRequest As CancelReservedOrderWithPaymentsRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelReservedOrderWithPaymentsResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CancelReservedOrderWithPaymentsResponse
            ' Blocks the calling thread for the whole round trip; use the Async overloads to keep
            ' a UI thread responsive.
            Dim results() As Object = Me.Invoke("CancelReservedOrderWithPayments", New Object() {CancelReservedOrderWithPaymentsRequest})
            Return CType(results(0),CancelReservedOrderWithPaymentsResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state to the two-argument overload.
        ''' </summary>
        Public Overloads Sub CancelReservedOrderWithPaymentsAsync(ByVal CancelReservedOrderWithPaymentsRequest As CancelReservedOrderWithPaymentsRequest)
            Me.CancelReservedOrderWithPaymentsAsync(CancelReservedOrderWithPaymentsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The same pattern as the other async operations: create the callback once, then queue the
        ''' call with the caller's state.
        ''' </summary>
        Public Overloads Sub CancelReservedOrderWithPaymentsAsync(ByVal CancelReservedOrderWithPaymentsRequest As CancelReservedOrderWithPaymentsRequest, ByVal userState As Object)
            If (Me.CancelReservedOrderWithPaymentsOperationCompleted Is Nothing) Then
                Me.CancelReservedOrderWithPaymentsOperationCompleted = AddressOf Me.OnCancelReservedOrderWithPaymentsOperationCompleted
            End If
            Me.InvokeAsync("CancelReservedOrderWithPayments", New Object() {CancelReservedOrderWithPaymentsRequest}, Me.CancelReservedOrderWithPaymentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Skips raising CancelReservedOrderWithPaymentsCompleted when nobody listens.
        ''' </summary>
        Private Sub OnCancelReservedOrderWithPaymentsOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelReservedOrderWithPaymentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelReservedOrderWithPaymentsCompleted(Me, New CancelReservedOrderWithPaymentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Ticket-specific item cancellation; the request is serialized as the
        ''' CancelTicketOrderItemsWithPaymentsRequest element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:cancelTicketOrderItemsWithPa"& _ 
            "ymentsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CancelTicketOrderItemsWithPayments(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CancelTicketOrderItemsWithPaymentsRequest As CancelTicketOrderItemsWithPaymentsRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelTicketOrderItemsWithPaymentsResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CancelTicketOrderItemsWithPaymentsResponse
            ' The operation name string selects this method's SOAP metadata, so renaming the
            ' method without updating the string breaks the call.
            Dim results() As Object = Me.Invoke("CancelTicketOrderItemsWithPayments", New Object() {CancelTicketOrderItemsWithPaymentsRequest})
            Return CType(results(0),CancelTicketOrderItemsWithPaymentsResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state to the two-argument overload.
        ''' </summary>
        Public Overloads Sub CancelTicketOrderItemsWithPaymentsAsync(ByVal CancelTicketOrderItemsWithPaymentsRequest As CancelTicketOrderItemsWithPaymentsRequest)
            Me.CancelTicketOrderItemsWithPaymentsAsync(CancelTicketOrderItemsWithPaymentsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the ticket-item cancellation and returns immediately; the completion handler is
        ''' bound on the first use.
        ''' </summary>
        Public Overloads Sub CancelTicketOrderItemsWithPaymentsAsync(ByVal CancelTicketOrderItemsWithPaymentsRequest As CancelTicketOrderItemsWithPaymentsRequest, ByVal userState As Object)
            If (Me.CancelTicketOrderItemsWithPaymentsOperationCompleted Is Nothing) Then
                Me.CancelTicketOrderItemsWithPaymentsOperationCompleted = AddressOf Me.OnCancelTicketOrderItemsWithPaymentsOperationCompleted
            End If
            Me.InvokeAsync("CancelTicketOrderItemsWithPayments", New Object() {CancelTicketOrderItemsWithPaymentsRequest}, Me.CancelTicketOrderItemsWithPaymentsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Wraps the results for the CancelTicketOrderItemsWithPaymentsCompleted event when a
        ''' handler exists.
        ''' </summary>
        Private Sub OnCancelTicketOrderItemsWithPaymentsOperationCompleted(ByVal arg As Object)
            If (Not (Me.CancelTicketOrderItemsWithPaymentsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CancelTicketOrderItemsWithPaymentsCompleted(Me, New CancelTicketOrderItemsWithPaymentsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Starts a pending order, with the usual authentication header and Bare, Literal body in
        ''' the salesmsgs namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("ttp://www.torvozo.com/dta/saleschannel/v16/salesws:createPendingOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreatePendingOrder(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CreatePendingOrderRequest As CreatePendingOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("CreatePendingOrderResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CreatePendingOrderResponse
            ' Synchronous creation; the returned CreatePendingOrderResponse is what a caller would
            ' carry into later pending-order requests.
            Dim results() As Object = Me.Invoke("CreatePendingOrder", New Object() {CreatePendingOrderRequest})
            Return CType(results(0),CreatePendingOrderResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state to the two-argument overload.
        ''' </summary>
        Public Overloads Sub CreatePendingOrderAsync(ByVal CreatePendingOrderRequest As CreatePendingOrderRequest)
            Me.CreatePendingOrderAsync(CreatePendingOrderRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Binds OnCreatePendingOrderOperationCompleted once, then starts the call with the
        ''' supplied state.
        ''' </summary>
        Public Overloads Sub CreatePendingOrderAsync(ByVal CreatePendingOrderRequest As CreatePendingOrderRequest, ByVal userState As Object)
            If (Me.CreatePendingOrderOperationCompleted Is Nothing) Then
                Me.CreatePendingOrderOperationCompleted = AddressOf Me.OnCreatePendingOrderOperationCompleted
            End If
            Me.InvokeAsync("CreatePendingOrder", New Object() {CreatePendingOrderRequest}, Me.CreatePendingOrderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Without a CreatePendingOrderCompleted subscriber the asynchronous result is discarded.
        ''' </summary>
        Private Sub OnCreatePendingOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreatePendingOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreatePendingOrderCompleted(Me, New CreatePendingOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Commits a pending order; its header and encoding settings are the same as the other
        ''' pending-order operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("ttp://www.torvozo.com/dta/saleschannel/v16/salesws:commitPendingOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CommitPendingOrder(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CommitPendingOrderRequest As CommitPendingOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("CommitPendingOrderResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CommitPendingOrderResponse
            ' This proxy does not check that the pending order being committed was created through
            ' it; the request object alone identifies what is sent.
            Dim results() As Object = Me.Invoke("CommitPendingOrder", New Object() {CommitPendingOrderRequest})
            Return CType(results(0),CommitPendingOrderResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state to the two-argument overload.
        ''' </summary>
        Public Overloads Sub CommitPendingOrderAsync(ByVal CommitPendingOrderRequest As CommitPendingOrderRequest)
            Me.CommitPendingOrderAsync(CommitPendingOrderRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Shares the lazy delegate pattern; the field stays set for the proxy's lifetime once
        ''' assigned.
        ''' </summary>
        Public Overloads Sub CommitPendingOrderAsync(ByVal CommitPendingOrderRequest As CommitPendingOrderRequest, ByVal userState As Object)
            If (Me.CommitPendingOrderOperationCompleted Is Nothing) Then
                Me.CommitPendingOrderOperationCompleted = AddressOf Me.OnCommitPendingOrderOperationCompleted
            End If
            Me.InvokeAsync("CommitPendingOrder", New Object() {CommitPendingOrderRequest}, Me.CommitPendingOrderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises CommitPendingOrderCompleted with the framework's error, cancel flag and state
        ''' passed through.
        ''' </summary>
        Private Sub OnCommitPendingOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.CommitPendingOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CommitPendingOrderCompleted(Me, New CommitPendingOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Replaces a pending order using a ReplacePendingOrderRequest sent as one Bare body
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("ttp://www.torvozo.com/dta/saleschannel/v16/salesws:replacePendingOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ReplacePendingOrder(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal ReplacePendingOrderRequest As ReplacePendingOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("ReplacePendingOrderResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ReplacePendingOrderResponse
            ' A failure on the service side surfaces as an exception from Invoke.
            Dim results() As Object = Me.Invoke("ReplacePendingOrder", New Object() {ReplacePendingOrderRequest})
            Return CType(results(0),ReplacePendingOrderResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state to the two-argument overload.
        ''' </summary>
        Public Overloads Sub ReplacePendingOrderAsync(ByVal ReplacePendingOrderRequest As ReplacePendingOrderRequest)
            Me.ReplacePendingOrderAsync(ReplacePendingOrderRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the replacement asynchronously, reusing the completion delegate after the first
        ''' call.
        ''' </summary>
        Public Overloads Sub ReplacePendingOrderAsync(ByVal ReplacePendingOrderRequest As ReplacePendingOrderRequest, ByVal userState As Object)
            If (Me.ReplacePendingOrderOperationCompleted Is Nothing) Then
                Me.ReplacePendingOrderOperationCompleted = AddressOf Me.OnReplacePendingOrderOperationCompleted
            End If
            Me.InvokeAsync("ReplacePendingOrder", New Object() {ReplacePendingOrderRequest}, Me.ReplacePendingOrderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers ReplacePendingOrderCompleted only if a handler is attached.
        ''' </summary>
        Private Sub OnReplacePendingOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReplacePendingOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReplacePendingOrderCompleted(Me, New ReplacePendingOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Aborts production for a pending order; the parameter and return elements use the
        ''' salesmsgs namespace like the rest.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("ttp://www.torvozo.com/dta/saleschannel/v14/salesws:abortProductionOfPendingOrder"& _ 
            "In", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AbortProductionOfPendingOrder(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal AbortProductionOfPendingOrderRequest As AbortProductionOfPendingOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("AbortProductionOfPendingOrderResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> AbortProductionOfPendingOrderResponse
            ' The response is cast from index 0 of the results array to
            ' AbortProductionOfPendingOrderResponse.
            Dim results() As Object = Me.Invoke("AbortProductionOfPendingOrder", New Object() {AbortProductionOfPendingOrderRequest})
            Return CType(results(0),AbortProductionOfPendingOrderResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state to the two-argument overload.
        ''' </summary>
        Public Overloads Sub AbortProductionOfPendingOrderAsync(ByVal AbortProductionOfPendingOrderRequest As AbortProductionOfPendingOrderRequest)
            Me.AbortProductionOfPendingOrderAsync(AbortProductionOfPendingOrderRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Wires OnAbortProductionOfPendingOrderOperationCompleted on first use, then starts the
        ''' call.
        ''' </summary>
        Public Overloads Sub AbortProductionOfPendingOrderAsync(ByVal AbortProductionOfPendingOrderRequest As AbortProductionOfPendingOrderRequest, ByVal userState As Object)
            If (Me.AbortProductionOfPendingOrderOperationCompleted Is Nothing) Then
                Me.AbortProductionOfPendingOrderOperationCompleted = AddressOf Me.OnAbortProductionOfPendingOrderOperationCompleted
            End If
            Me.InvokeAsync("AbortProductionOfPendingOrder", New Object() {AbortProductionOfPendingOrderRequest}, Me.AbortProductionOfPendingOrderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Drops the outcome when no AbortProductionOfPendingOrderCompleted handler is present.
        ''' </summary>
        Private Sub OnAbortProductionOfPendingOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.AbortProductionOfPendingOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent AbortProductionOfPendingOrderCompleted(Me, New AbortProductionOfPendingOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike the other operations, the response is an array: XmlArrayAttribute maps the
        ''' GetETicketInfosResponse element as its container and XmlArrayItemAttribute names each
        ''' child ETicketAbleIdentifications.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("ttp://www.torvozo.com/dta/saleschannel/v16/salesws:getETicketInfosIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetETicketInfos(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal GetETicketInfosRequest As GetETicketInfosRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetETicketInfosResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs"), System.Xml.Serialization.XmlArrayItemAttribute("ETicketAbleIdentifications")> ETicketAbleIdentification()
            ' Blocking call; the request is sent as a single Bare element like the others.
            Dim results() As Object = Me.Invoke("GetETicketInfos", New Object() {GetETicketInfosRequest})
            ' The deserialized array sits at index 0 of the results and is cast straight to an
            ' ETicketAbleIdentification array, with no wrapper response object.
            Return CType(results(0),ETicketAbleIdentification())
        End Function
        
        ''' <summary>
        ''' Passes Nothing as the user state to the two-argument overload.
        ''' </summary>
        Public Overloads Sub GetETicketInfosAsync(ByVal GetETicketInfosRequest As GetETicketInfosRequest)
            Me.GetETicketInfosAsync(GetETicketInfosRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Starts the e-ticket lookup without blocking; the array result arrives through the
        ''' completion handler bound below.
        ''' </summary>
        Public Overloads Sub GetETicketInfosAsync(ByVal GetETicketInfosRequest As GetETicketInfosRequest, ByVal userState As Object)
            ' The delegate is created on the first asynchronous lookup and reused after that.
            If (Me.GetETicketInfosOperationCompleted Is Nothing) Then
                Me.GetETicketInfosOperationCompleted = AddressOf Me.OnGetETicketInfosOperationCompleted
            End If
            ' The completion delegate and userState are handed to the base class, which invokes
            ' the delegate once the exchange ends.
            Me.InvokeAsync("GetETicketInfos", New Object() {GetETicketInfosRequest}, Me.GetETicketInfosOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
