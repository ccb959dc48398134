' Client-side proxy methods that send sales-channel SOAP requests for data-carrier returns, order
' creation, several order queries and ticket-item lookups. Each operation has three parts. A
' blocking function calls Invoke and casts the single returned object. A pair of Async overloads
' starts InvokeAsync with a completion delegate that is created on first use and kept in a field
' for that operation. A private handler turns the framework's InvokeCompletedEventArgs into an
' operation-specific args object and raises the matching Completed event. Every call attaches the
' SOAP header held in the member named AuthenticationHeaderValue, so that member must be set
' before a request goes out.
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
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:CheckDataCarrierReturnIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CheckDataCarrierReturn(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CheckDataCarrierReturnRequest As CheckDataCarrierReturnRequest) As <System.Xml.Serialization.XmlElementAttribute("CheckDataCarrierReturnResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CheckDataCarrierReturnResponse
            ' Invoke blocks until the reply arrives. It finds this method by the name passed here
            ' and reads its SOAP attributes through reflection, so the string must match the
            ' function's own name exactly; renaming one without the other breaks the call at run
            ' time. With Bare style the request object itself becomes the only body element. A
            ' SOAP fault or transport failure surfaces here as an exception, not as a return
            ' value.
            Dim results() As Object = Me.Invoke("CheckDataCarrierReturn", New Object() {CheckDataCarrierReturnRequest})
            ' The deserialized reply comes back as an object array whose only entry, index 0, is
            ' the response element; the cast restores its declared type.
            Return CType(results(0),CheckDataCarrierReturnResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CheckDataCarrierReturnAsync(ByVal CheckDataCarrierReturnRequest As CheckDataCarrierReturnRequest)
            ' Forwards with Nothing as user state, so this completion cannot be told apart by
            ' state from other pending calls, and CancelAsync has no token that targets it.
            Me.CheckDataCarrierReturnAsync(CheckDataCarrierReturnRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CheckDataCarrierReturnAsync(ByVal CheckDataCarrierReturnRequest As CheckDataCarrierReturnRequest, ByVal userState As Object)
            ' The completion delegate is built once and cached in the field, so each later call of
            ' this operation reuses the same SendOrPostCallback instead of allocating a new one.
            If (Me.CheckDataCarrierReturnOperationCompleted Is Nothing) Then
                Me.CheckDataCarrierReturnOperationCompleted = AddressOf Me.OnCheckDataCarrierReturnOperationCompleted
            End If
            ' InvokeAsync returns at once. When the reply, an error or a cancellation arrives, the
            ' cached callback is posted to the synchronization context that was current when this
            ' call started, so a call started on a UI thread finishes on that thread. userState
            ' travels unchanged to the handler.
            Me.InvokeAsync("CheckDataCarrierReturn", New Object() {CheckDataCarrierReturnRequest}, Me.CheckDataCarrierReturnOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once for each finished asynchronous CheckDataCarrierReturn call, whether it
        ''' succeeded, failed or was cancelled; errors are not thrown here but carried in the event
        ''' arguments.
        ''' </summary>
        Private Sub OnCheckDataCarrierReturnOperationCompleted(ByVal arg As Object)
            ' Tests the hidden field Visual Basic declares for the event. With no subscribers
            ' nothing is built or raised, and the outcome of the call is discarded.
            If (Not (Me.CheckDataCarrierReturnCompletedEvent) Is Nothing) Then
                ' arg is the object the framework hands to the SendOrPostCallback. For InvokeAsync
                ' completions it is an InvokeCompletedEventArgs, and this cast relies on that.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied into the operation-specific
                ' args type, so handlers receive the outcome together with the state given to the
                ' Async overload; after the one-argument overload, UserState is Nothing here.
                RaiseEvent CheckDataCarrierReturnCompleted(Me, New CheckDataCarrierReturnCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:ReturnDataCarriersIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ReturnDataCarriers(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal ReturnDataCarriersRequest As ReturnDataCarriersRequest) As <System.Xml.Serialization.XmlElementAttribute("ReturnDataCarriersResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ReturnDataCarriersResponse
            ' Same blocking pattern as CheckDataCarrierReturn. The string must stay equal to this
            ' function's name because the framework resolves the SOAP action and element names
            ' from its attributes.
            Dim results() As Object = Me.Invoke("ReturnDataCarriers", New Object() {ReturnDataCarriersRequest})
            Return CType(results(0),ReturnDataCarriersResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ReturnDataCarriersAsync(ByVal ReturnDataCarriersRequest As ReturnDataCarriersRequest)
            ' Concurrent ReturnDataCarriers calls started through this overload all raise
            ' completions with Nothing as state; the two-argument overload can tag each one.
            Me.ReturnDataCarriersAsync(ReturnDataCarriersRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ReturnDataCarriersAsync(ByVal ReturnDataCarriersRequest As ReturnDataCarriersRequest, ByVal userState As Object)
            ' Each operation keeps its own cached delegate, so this check initializes only the
            ' ReturnDataCarriers field and leaves the others untouched.
            If (Me.ReturnDataCarriersOperationCompleted Is Nothing) Then
                Me.ReturnDataCarriersOperationCompleted = AddressOf Me.OnReturnDataCarriersOperationCompleted
            End If
            Me.InvokeAsync("ReturnDataCarriers", New Object() {ReturnDataCarriersRequest}, Me.ReturnDataCarriersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for ReturnDataCarriers; it runs on the context captured when the
        ''' request was started.
        ''' </summary>
        Private Sub OnReturnDataCarriersOperationCompleted(ByVal arg As Object)
            If (Not (Me.ReturnDataCarriersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The request ran away from the caller's stack, so failures reach subscribers
                ' through Error and Cancelled on these args rather than as exceptions.
                RaiseEvent ReturnDataCarriersCompleted(Me, New ReturnDataCarriersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:ReturnCheckedDataCarriersIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ReturnCheckedDataCarriers(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal ReturnCheckedDataCarriersRequest As ReturnCheckedDataCarriersRequest) As <System.Xml.Serialization.XmlElementAttribute("ReturnCheckedDataCarriersResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ReturnCheckedDataCarriersResponse
            ' Blocks the calling thread for the whole round trip, including any timeout set on the
            ' proxy; the Async overloads below return at once instead.
            Dim results() As Object = Me.Invoke("ReturnCheckedDataCarriers", New Object() {ReturnCheckedDataCarriersRequest})
            ' If the array entry is Nothing, CType passes Nothing through, so the caller gets
            ' Nothing rather than an exception.
            Return CType(results(0),ReturnCheckedDataCarriersResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ReturnCheckedDataCarriersAsync(ByVal ReturnCheckedDataCarriersRequest As ReturnCheckedDataCarriersRequest)
            Me.ReturnCheckedDataCarriersAsync(ReturnCheckedDataCarriersRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ReturnCheckedDataCarriersAsync(ByVal ReturnCheckedDataCarriersRequest As ReturnCheckedDataCarriersRequest, ByVal userState As Object)
            ' Setup happens on the calling thread before InvokeAsync. If two threads race here,
            ' both assign an equivalent delegate, so the outcome is the same.
            If (Me.ReturnCheckedDataCarriersOperationCompleted Is Nothing) Then
                Me.ReturnCheckedDataCarriersOperationCompleted = AddressOf Me.OnReturnCheckedDataCarriersOperationCompleted
            End If
            Me.InvokeAsync("ReturnCheckedDataCarriers", New Object() {ReturnCheckedDataCarriersRequest}, Me.ReturnCheckedDataCarriersOperationCompleted, userState)
        End Sub
        
        Private Sub OnReturnCheckedDataCarriersOperationCompleted(ByVal arg As Object)
            ' If no handler is attached when the call completes, the result is lost, so
            ' ReturnCheckedDataCarriersCompleted must be subscribed before the call finishes.
            If (Not (Me.ReturnCheckedDataCarriersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ReturnCheckedDataCarriersCompleted(Me, New ReturnCheckedDataCarriersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:createOrderIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreateOrder(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal CreateOrderRequest As CreateOrderRequest) As <System.Xml.Serialization.XmlElementAttribute("CreateOrderResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CreateOrderResponse
            ' The SOAP action in this method's attribute begins with a lowercase letter, while the
            ' name passed here is the capitalized method name. Invoke needs the method name, and
            ' the action is sent as written in the attribute, so the two need not match.
            Dim results() As Object = Me.Invoke("CreateOrder", New Object() {CreateOrderRequest})
            Return CType(results(0),CreateOrderResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateOrderAsync(ByVal CreateOrderRequest As CreateOrderRequest)
            ' Forwards to the two-argument overload so both entry points share one path for
            ' delegate setup and dispatch.
            Me.CreateOrderAsync(CreateOrderRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateOrderAsync(ByVal CreateOrderRequest As CreateOrderRequest, ByVal userState As Object)
            If (Me.CreateOrderOperationCompleted Is Nothing) Then
                Me.CreateOrderOperationCompleted = AddressOf Me.OnCreateOrderOperationCompleted
            End If
            ' The request is wrapped in a one-element array because Bare style maps exactly one
            ' parameter to the SOAP body; the array entries must follow the method's parameter
            ' list.
            Me.InvokeAsync("CreateOrder", New Object() {CreateOrderRequest}, Me.CreateOrderOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateOrderOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateOrderCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raised on the captured context. A CreateOrder failure shows up in the args'
                ' Error rather than as a thrown exception.
                RaiseEvent CreateOrderCompleted(Me, New CreateOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:getOrdersIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetOrders(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal GetOrdersRequest As GetOrdersRequest) As <System.Xml.Serialization.XmlElementAttribute("GetOrdersResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetOrdersResponse
            ' As with CreateOrder, the attribute's action starts lowercase, but the string here
            ' must still be the exact method name GetOrders.
            Dim results() As Object = Me.Invoke("GetOrders", New Object() {GetOrdersRequest})
            Return CType(results(0),GetOrdersResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOrdersAsync(ByVal GetOrdersRequest As GetOrdersRequest)
            ' One-argument form; the resulting completion carries Nothing as UserState.
            Me.GetOrdersAsync(GetOrdersRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOrdersAsync(ByVal GetOrdersRequest As GetOrdersRequest, ByVal userState As Object)
            If (Me.GetOrdersOperationCompleted Is Nothing) Then
                Me.GetOrdersOperationCompleted = AddressOf Me.OnGetOrdersOperationCompleted
            End If
            ' Sends GetOrdersRequest in the background and routes the reply to
            ' OnGetOrdersOperationCompleted through the field set just above.
            Me.InvokeAsync("GetOrders", New Object() {GetOrdersRequest}, Me.GetOrdersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOrdersOperationCompleted(ByVal arg As Object)
            ' The name ending in Event is the hidden field behind GetOrdersCompleted; comparing it
            ' with Nothing is how Visual Basic tests for subscribers.
            If (Not (Me.GetOrdersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetOrdersCompleted(Me, New GetOrdersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:getReservedOrdersIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetReservedOrders(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal GetReservedOrdersRequest As GetReservedOrdersRequest) As <System.Xml.Serialization.XmlElementAttribute("GetReservedOrdersResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetReservedOrdersResponse
            ' Has its own request and response types, separate from GetOrders; the proxy handles
            ' both the same way, and only the name and types differ.
            Dim results() As Object = Me.Invoke("GetReservedOrders", New Object() {GetReservedOrdersRequest})
            Return CType(results(0),GetReservedOrdersResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetReservedOrdersAsync(ByVal GetReservedOrdersRequest As GetReservedOrdersRequest)
            Me.GetReservedOrdersAsync(GetReservedOrdersRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetReservedOrdersAsync(ByVal GetReservedOrdersRequest As GetReservedOrdersRequest, ByVal userState As Object)
            If (Me.GetReservedOrdersOperationCompleted Is Nothing) Then
                ' AddressOf Me binds the callback to this proxy instance, so completions raise
                ' this instance's GetReservedOrdersCompleted event.
                Me.GetReservedOrdersOperationCompleted = AddressOf Me.OnGetReservedOrdersOperationCompleted
            End If
            Me.InvokeAsync("GetReservedOrders", New Object() {GetReservedOrdersRequest}, Me.GetReservedOrdersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetReservedOrdersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetReservedOrdersCompletedEvent) Is Nothing) Then
                ' The cast assumes the framework's argument type; any other object passed in would
                ' throw InvalidCastException.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetReservedOrdersCompleted(Me, New GetReservedOrdersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:getOrdersCompressedIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetOrdersCompressed(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal GetOrdersCompressedRequest As GetOrdersCompressedRequest) As <System.Xml.Serialization.XmlElementAttribute("GetOrdersCompressedResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetOrdersCompressedResponse
            ' No decompression happens here. The method only sends the request and casts the
            ' deserialized GetOrdersCompressedResponse, and leaves its contents to the caller.
            Dim results() As Object = Me.Invoke("GetOrdersCompressed", New Object() {GetOrdersCompressedRequest})
            Return CType(results(0),GetOrdersCompressedResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOrdersCompressedAsync(ByVal GetOrdersCompressedRequest As GetOrdersCompressedRequest)
            Me.GetOrdersCompressedAsync(GetOrdersCompressedRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOrdersCompressedAsync(ByVal GetOrdersCompressedRequest As GetOrdersCompressedRequest, ByVal userState As Object)
            If (Me.GetOrdersCompressedOperationCompleted Is Nothing) Then
                ' Cached once for this operation; the field then stays set for the lifetime of the
                ' proxy.
                Me.GetOrdersCompressedOperationCompleted = AddressOf Me.OnGetOrdersCompressedOperationCompleted
            End If
            Me.InvokeAsync("GetOrdersCompressed", New Object() {GetOrdersCompressedRequest}, Me.GetOrdersCompressedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOrdersCompressedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetOrdersCompressedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The response reaches subscribers exactly as deserialized; this handler adds no
                ' processing of its own.
                RaiseEvent GetOrdersCompressedCompleted(Me, New GetOrdersCompressedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:getOrdersPagedIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetOrdersPaged(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal GetOrdersPagedRequest As GetOrdersPagedRequest) As <System.Xml.Serialization.XmlElementAttribute("GetOrdersPagedResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetOrdersPagedResponse
            ' Each call sends one request and returns one response. Nothing here repeats the call,
            ' so fetching further requests is up to the caller.
            Dim results() As Object = Me.Invoke("GetOrdersPaged", New Object() {GetOrdersPagedRequest})
            Return CType(results(0),GetOrdersPagedResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOrdersPagedAsync(ByVal GetOrdersPagedRequest As GetOrdersPagedRequest)
            Me.GetOrdersPagedAsync(GetOrdersPagedRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOrdersPagedAsync(ByVal GetOrdersPagedRequest As GetOrdersPagedRequest, ByVal userState As Object)
            If (Me.GetOrdersPagedOperationCompleted Is Nothing) Then
                Me.GetOrdersPagedOperationCompleted = AddressOf Me.OnGetOrdersPagedOperationCompleted
            End If
            ' Several paged requests may be outstanding at once; distinct userState values let the
            ' handler match each completion to the request that started it.
            Me.InvokeAsync("GetOrdersPaged", New Object() {GetOrdersPagedRequest}, Me.GetOrdersPagedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOrdersPagedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetOrdersPagedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState comes back unchanged, which is how a caller tells paged completions
                ' apart.
                RaiseEvent GetOrdersPagedCompleted(Me, New GetOrdersPagedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:getReservedOrdersPagedIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetReservedOrdersPaged(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal GetReservedOrdersPagedRequest As GetReservedOrdersPagedRequest) As <System.Xml.Serialization.XmlElementAttribute("GetReservedOrdersPagedResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetReservedOrdersPagedResponse
            ' One request and one response per call, against the reserved-orders paged operation
            ' with its own request and response types.
            Dim results() As Object = Me.Invoke("GetReservedOrdersPaged", New Object() {GetReservedOrdersPagedRequest})
            Return CType(results(0),GetReservedOrdersPagedResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetReservedOrdersPagedAsync(ByVal GetReservedOrdersPagedRequest As GetReservedOrdersPagedRequest)
            ' Nothing as state works for a single outstanding call but becomes ambiguous when
            ' several paged requests run together.
            Me.GetReservedOrdersPagedAsync(GetReservedOrdersPagedRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetReservedOrdersPagedAsync(ByVal GetReservedOrdersPagedRequest As GetReservedOrdersPagedRequest, ByVal userState As Object)
            If (Me.GetReservedOrdersPagedOperationCompleted Is Nothing) Then
                Me.GetReservedOrdersPagedOperationCompleted = AddressOf Me.OnGetReservedOrdersPagedOperationCompleted
            End If
            Me.InvokeAsync("GetReservedOrdersPaged", New Object() {GetReservedOrdersPagedRequest}, Me.GetReservedOrdersPagedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetReservedOrdersPagedOperationCompleted(ByVal arg As Object)
            ' Nothing is raised without subscribers, so a caller that detaches between requests
            ' loses the results of calls still in flight.
            If (Not (Me.GetReservedOrdersPagedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetReservedOrdersPagedCompleted(Me, New GetReservedOrdersPagedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:getOrdersCompressedPagedIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetOrdersCompressedPaged(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal GetOrdersCompressedPagedRequest As GetOrdersCompressedPagedRequest) As <System.Xml.Serialization.XmlElementAttribute("GetOrdersCompressedPagedResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetOrdersCompressedPagedResponse
            ' Its request and response types differ from those of GetOrdersCompressed and
            ' GetOrdersPaged, so values of one operation cannot be passed to another.
            Dim results() As Object = Me.Invoke("GetOrdersCompressedPaged", New Object() {GetOrdersCompressedPagedRequest})
            Return CType(results(0),GetOrdersCompressedPagedResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetOrdersCompressedPagedAsync(ByVal GetOrdersCompressedPagedRequest As GetOrdersCompressedPagedRequest)
            Me.GetOrdersCompressedPagedAsync(GetOrdersCompressedPagedRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetOrdersCompressedPagedAsync(ByVal GetOrdersCompressedPagedRequest As GetOrdersCompressedPagedRequest, ByVal userState As Object)
            If (Me.GetOrdersCompressedPagedOperationCompleted Is Nothing) Then
                Me.GetOrdersCompressedPagedOperationCompleted = AddressOf Me.OnGetOrdersCompressedPagedOperationCompleted
            End If
            ' Same dispatch as the other operations; only the name string, the request and the
            ' cached callback differ.
            Me.InvokeAsync("GetOrdersCompressedPaged", New Object() {GetOrdersCompressedPagedRequest}, Me.GetOrdersCompressedPagedOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOrdersCompressedPagedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetOrdersCompressedPagedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetOrdersCompressedPagedCompleted(Me, New GetOrdersCompressedPagedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:GetTicketItemsByStatusChangeIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTicketItemsByStatusChange(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal GetTicketItemsByStatusChangeRequest As GetTicketItemsByStatusChangeRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTicketItemsByStatusChangeResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetTicketItemsByStatusChangeResponse
            ' Blocking call. The request object carries whatever selects the ticket items, and
            ' this method adds no filtering of its own.
            Dim results() As Object = Me.Invoke("GetTicketItemsByStatusChange", New Object() {GetTicketItemsByStatusChangeRequest})
            Return CType(results(0),GetTicketItemsByStatusChangeResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTicketItemsByStatusChangeAsync(ByVal GetTicketItemsByStatusChangeRequest As GetTicketItemsByStatusChangeRequest)
            Me.GetTicketItemsByStatusChangeAsync(GetTicketItemsByStatusChangeRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTicketItemsByStatusChangeAsync(ByVal GetTicketItemsByStatusChangeRequest As GetTicketItemsByStatusChangeRequest, ByVal userState As Object)
            If (Me.GetTicketItemsByStatusChangeOperationCompleted Is Nothing) Then
                Me.GetTicketItemsByStatusChangeOperationCompleted = AddressOf Me.OnGetTicketItemsByStatusChangeOperationCompleted
            End If
            ' Completion returns through OnGetTicketItemsByStatusChangeOperationCompleted on the
            ' context that started the call.
            Me.InvokeAsync("GetTicketItemsByStatusChange", New Object() {GetTicketItemsByStatusChangeRequest}, Me.GetTicketItemsByStatusChangeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTicketItemsByStatusChangeOperationCompleted(ByVal arg As Object)
            ' Checked when the call completes, not when it starts, so a handler attached after
            ' starting the call but before it finishes still receives the result.
            If (Not (Me.GetTicketItemsByStatusChangeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetTicketItemsByStatusChangeCompleted(Me, New GetTicketItemsByStatusChangeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:SearchTicketItemIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SearchTicketItem(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal SearchTicketItemRequest As SearchTicketItemRequest) As <System.Xml.Serialization.XmlElementAttribute("SearchTicketItemResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> SearchTicketItemResponse
            ' A failed search throws from Invoke; anything the service returns normally comes back
            ' as the response object.
            Dim results() As Object = Me.Invoke("SearchTicketItem", New Object() {SearchTicketItemRequest})
            Return CType(results(0),SearchTicketItemResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SearchTicketItemAsync(ByVal SearchTicketItemRequest As SearchTicketItemRequest)
            Me.SearchTicketItemAsync(SearchTicketItemRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchTicketItemAsync(ByVal SearchTicketItemRequest As SearchTicketItemRequest, ByVal userState As Object)
            If (Me.SearchTicketItemOperationCompleted Is Nothing) Then
                ' Set on the first call only; later calls go straight to InvokeAsync.
                Me.SearchTicketItemOperationCompleted = AddressOf Me.OnSearchTicketItemOperationCompleted
            End If
            Me.InvokeAsync("SearchTicketItem", New Object() {SearchTicketItemRequest}, Me.SearchTicketItemOperationCompleted, userState)
        End Sub
        
        Private Sub OnSearchTicketItemOperationCompleted(ByVal arg As Object)
            If (Not (Me.SearchTicketItemCompletedEvent) Is Nothing) Then
                ' The same cast appears in each handler of this class, and all of them rely on the
                ' framework passing InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SearchTicketItemCompleted(Me, New SearchTicketItemCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:GetTicketItemDetailsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetTicketItemDetails(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ByVal GetTicketItemDetailsRequest As GetTicketItemDetailsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetTicketItemDetailsResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetTicketItemDetailsResponse
            ' The same Invoke contract holds: the string must equal the method name, and faults
            ' arrive as exceptions.
            Dim results() As Object = Me.Invoke("GetTicketItemDetails", New Object() {GetTicketItemDetailsRequest})
            Return CType(results(0),GetTicketItemDetailsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTicketItemDetailsAsync(ByVal GetTicketItemDetailsRequest As GetTicketItemDetailsRequest)
            ' Like each one-argument overload here, this call carries no state token.
            Me.GetTicketItemDetailsAsync(GetTicketItemDetailsRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTicketItemDetailsAsync(ByVal GetTicketItemDetailsRequest As GetTicketItemDetailsRequest, ByVal userState As Object)
            If (Me.GetTicketItemDetailsOperationCompleted Is Nothing) Then
                Me.GetTicketItemDetailsOperationCompleted = AddressOf Me.OnGetTicketItemDetailsOperationCompleted
            End If
            ' Starts the details request in the background. Several calls may be pending at once,
            ' and distinct userState values are what keep their completions apart.
            Me.InvokeAsync("GetTicketItemDetails", New Object() {GetTicketItemDetailsRequest}, Me.GetTicketItemDetailsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTicketItemDetailsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetTicketItemDetailsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The four framework values go into GetTicketItemDetailsCompletedEventArgs, and
                ' the event fires with this proxy as sender.
                RaiseEvent GetTicketItemDetailsCompleted(Me, New GetTicketItemDetailsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
