' Exposes operations of a remote sales SOAP web service as members of a client proxy class, so
' each operation can be called either blocking or with a completion event. Each synchronous
' function passes its single request object to the inherited Invoke under the operation's name,
' sends the authentication SOAP header, and casts the first result back to the typed response.
' Each asynchronous pair ends in InvokeAsync with a completion delegate that is created once per
' operation and then kept in a class field. When the call ends, a private handler wraps the
' generic completion data in typed event args and raises the operation's Completed event.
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
        ''' This overload passes Nothing as the user state, so the completion args carry Nothing in
        ''' UserState and overlapping UpdateReservedOrder calls started this way cannot be told
        ''' apart by that value.
        ''' </summary>
        Public Overloads Sub UpdateReservedOrderAsync(ByVal UpdateReservedOrderRequest As UpdateReservedOrderRequest)
            Me.UpdateReservedOrderAsync(UpdateReservedOrderRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState given here is returned unchanged in the completion args, and it can be
        ''' passed to the inherited CancelAsync to stop this particular pending call.
        ''' </summary>
        Public Overloads Sub UpdateReservedOrderAsync(ByVal UpdateReservedOrderRequest As UpdateReservedOrderRequest, ByVal userState As Object)
            ' The completion delegate is built only on the first asynchronous call and kept in
            ' UpdateReservedOrderOperationCompleted, so later calls on the same proxy instance
            ' reuse one callback instead of creating a new one each time.
            If (Me.UpdateReservedOrderOperationCompleted Is Nothing) Then
                Me.UpdateReservedOrderOperationCompleted = AddressOf Me.OnUpdateReservedOrderOperationCompleted
            End If
            ' InvokeAsync returns at once while the base class sends the request in the
            ' background. When the call ends, the base class calls the cached delegate through the
            ' synchronization context it captured at the start, so a UI caller's handler runs on
            ' the thread that started the call.
            Me.InvokeAsync("UpdateReservedOrder", New Object() {UpdateReservedOrderRequest}, Me.UpdateReservedOrderOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class passes its completion data typed as Object, which is why the handler
        ''' takes Object and casts it before use.
        ''' </summary>
        Private Sub OnUpdateReservedOrderOperationCompleted(ByVal arg As Object)
            ' UpdateReservedOrderCompletedEvent is the hidden delegate field that Visual Basic
            ' creates for the UpdateReservedOrderCompleted event. It is Nothing when no handler is
            ' attached, and in that case the result, including any error, is dropped without
            ' notice.
            If (Not (Me.UpdateReservedOrderCompletedEvent) Is Nothing) Then
                ' The cast is unchecked; InvokeAsync delivers an InvokeCompletedEventArgs to this
                ' callback.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A server fault or transport failure arrives in Error instead of being thrown, so
                ' handlers should check Error and Cancelled before they use the result.
                RaiseEvent UpdateReservedOrderCompleted(Me, New UpdateReservedOrderCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SoapHeader names the class member AuthenticationHeaderValue, whose value at call time is
        ''' serialized into the SOAP header of the request. The SoapDocumentMethod string is the
        ''' SOAPAction sent with the request. Literal use means the XML follows the schema with no
        ''' SOAP encoding. Bare style places the request object directly in the body as its own
        ''' element in the salesmsgs namespace, with no operation wrapper around it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:validateIdentificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ValidateIdentification(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> _
                                               ByVal ValidateIdentificationRequest As ValidateIdentificationRequest) As <System.Xml.Serialization.XmlElementAttribute("ValidateIdentificationResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ValidateIdentificationResponse
            ' This string must match the method's own name, because the base class uses it to look
            ' up the method's attributes. Renaming the function without changing the string breaks
            ' the call. The one-element array matches the single parameter.
            Dim results() As Object = Me.Invoke("ValidateIdentification", New Object() {ValidateIdentificationRequest})
            ' Under Bare style, the body element ValidateIdentificationResponse in the salesmsgs
            ' namespace is read as the sole result. That puts the typed response at index 0 of a
            ' one-element array.
            Return CType(results(0),ValidateIdentificationResponse)
        End Function
        
        ''' <summary>
        ''' The result of this form reaches only code that has attached a handler to
        ''' ValidateIdentificationCompleted before the call completes.
        ''' </summary>
        Public Overloads Sub ValidateIdentificationAsync(ByVal ValidateIdentificationRequest As ValidateIdentificationRequest)
            Me.ValidateIdentificationAsync(ValidateIdentificationRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Two overlapping validations can both be pending; only a distinct userState per call
        ''' tells their completions apart.
        ''' </summary>
        Public Overloads Sub ValidateIdentificationAsync(ByVal ValidateIdentificationRequest As ValidateIdentificationRequest, ByVal userState As Object)
            ' The OnValidateIdentificationOperationCompleted binding is created once here and then
            ' reused from the field for every later asynchronous validation.
            If (Me.ValidateIdentificationOperationCompleted Is Nothing) Then
                Me.ValidateIdentificationOperationCompleted = AddressOf Me.OnValidateIdentificationOperationCompleted
            End If
            ' This call uses the same operation name as the blocking ValidateIdentification, so
            ' both paths share its SOAP action, header and serialization settings.
            Me.InvokeAsync("ValidateIdentification", New Object() {ValidateIdentificationRequest}, Me.ValidateIdentificationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The typed args receive the raw Results array, and the single response object sits at
        ''' index 0, as in the blocking call.
        ''' </summary>
        Private Sub OnValidateIdentificationOperationCompleted(ByVal arg As Object)
            ' Checking the event field first avoids building event args that no handler would
            ' receive.
            If (Not (Me.ValidateIdentificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent ValidateIdentificationCompleted(Me, New ValidateIdentificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The header and binding settings match ValidateIdentification; only the SOAPAction
        ''' differs, ending in blockIdentificationIn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:blockIdentificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function BlockIdentification(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> _
                                            ByVal BlockIdentificationRequest As BlockIdentificationRequest) As <System.Xml.Serialization.XmlElementAttribute("BlockIdentificationResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> BlockIdentificationResponse
            ' Invoke blocks the calling thread until the response arrives or the proxy's Timeout
            ' runs out. A SOAP fault from the server surfaces here as a SoapException instead of a
            ' returned response.
            Dim results() As Object = Me.Invoke("BlockIdentification", New Object() {BlockIdentificationRequest})
            ' The deserializer builds results(0) from the declared return type, so the cast to
            ' BlockIdentificationResponse matches what Invoke produced.
            Return CType(results(0),BlockIdentificationResponse)
        End Function
        
        ''' <summary>
        ''' The single-argument form cannot be targeted by CancelAsync with its own distinct state,
        ''' because its state is always Nothing.
        ''' </summary>
        Public Overloads Sub BlockIdentificationAsync(ByVal BlockIdentificationRequest As BlockIdentificationRequest)
            Me.BlockIdentificationAsync(BlockIdentificationRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Each call starts its own request, and every one of them ends in a
        ''' BlockIdentificationCompleted event.
        ''' </summary>
        Public Overloads Sub BlockIdentificationAsync(ByVal BlockIdentificationRequest As BlockIdentificationRequest, ByVal userState As Object)
            ' The field stays Nothing until the first asynchronous block call and is set only
            ' here, so the callback is bound once per proxy instance.
            If (Me.BlockIdentificationOperationCompleted Is Nothing) Then
                Me.BlockIdentificationOperationCompleted = AddressOf Me.OnBlockIdentificationOperationCompleted
            End If
            ' The name string must equal BlockIdentification so the asynchronous path finds the
            ' same method metadata and header as the blocking function.
            Me.InvokeAsync("BlockIdentification", New Object() {BlockIdentificationRequest}, Me.BlockIdentificationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' When a block call is cancelled, Cancelled is set in the completion data, and handlers
        ''' should not read a result from it.
        ''' </summary>
        Private Sub OnBlockIdentificationOperationCompleted(ByVal arg As Object)
            If (Not (Me.BlockIdentificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args carry the four completion values unchanged from the base class.
                RaiseEvent BlockIdentificationCompleted(Me, New BlockIdentificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation mirrors BlockIdentification and reverses it. The proxy shape is
        ''' identical, and the SOAPAction ends in unblockIdentificationIn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:unblockIdentificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UnblockIdentification(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> _
                                              ByVal UnblockIdentificationRequest As UnblockIdentificationRequest) As <System.Xml.Serialization.XmlElementAttribute("UnblockIdentificationResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> UnblockIdentificationResponse
            ' As with every blocking call here, the request is written as the body element
            ' UnblockIdentificationRequest in the salesmsgs namespace.
            Dim results() As Object = Me.Invoke("UnblockIdentification", New Object() {UnblockIdentificationRequest})
            ' The element UnblockIdentificationResponse from the reply becomes the only entry in
            ' results, and it is returned here.
            Return CType(results(0),UnblockIdentificationResponse)
        End Function
        
        ''' <summary>
        ''' The user state is Nothing for this overload.
        ''' </summary>
        Public Overloads Sub UnblockIdentificationAsync(ByVal UnblockIdentificationRequest As UnblockIdentificationRequest)
            Me.UnblockIdentificationAsync(UnblockIdentificationRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Block and unblock requests started asynchronously are independent. Their completions
        ''' arrive on separate events, in the order the server replies and not the order they were
        ''' sent.
        ''' </summary>
        Public Overloads Sub UnblockIdentificationAsync(ByVal UnblockIdentificationRequest As UnblockIdentificationRequest, ByVal userState As Object)
            ' The unblock callback field is filled lazily here, following the same one-time
            ' binding as the other operations.
            If (Me.UnblockIdentificationOperationCompleted Is Nothing) Then
                Me.UnblockIdentificationOperationCompleted = AddressOf Me.OnUnblockIdentificationOperationCompleted
            End If
            ' The operation name must match UnblockIdentification exactly for InvokeAsync to
            ' resolve it.
            Me.InvokeAsync("UnblockIdentification", New Object() {UnblockIdentificationRequest}, Me.UnblockIdentificationOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnblockIdentificationOperationCompleted(ByVal arg As Object)
            ' If no handler is attached, the unblock outcome is lost and nothing signals a
            ' failure.
            If (Not (Me.UnblockIdentificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The UserState passed back lets a handler connect this completion to the request
                ' that started it.
                RaiseEvent UnblockIdentificationCompleted(Me, New UnblockIdentificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The SOAPAction for this single-item lookup ends in getIdentificationIn. It differs from
        ''' the next operation's action by one letter, so the two must not be confused when editing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:getIdentificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetIdentification(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> _
                                          ByVal GetIdentificationRequest As GetIdentificationRequest) As <System.Xml.Serialization.XmlElementAttribute("GetIdentificationResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetIdentificationResponse
            ' One request object goes out and one GetIdentificationResponse comes back; Invoke
            ' does not retry.
            Dim results() As Object = Me.Invoke("GetIdentification", New Object() {GetIdentificationRequest})
            ' The value returned is whatever the server placed in GetIdentificationResponse; this
            ' method does not check it.
            Return CType(results(0),GetIdentificationResponse)
        End Function
        
        ''' <summary>
        ''' The caller receives the looked-up data only through GetIdentificationCompleted.
        ''' </summary>
        Public Overloads Sub GetIdentificationAsync(ByVal GetIdentificationRequest As GetIdentificationRequest)
            Me.GetIdentificationAsync(GetIdentificationRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState supplied here comes back on GetIdentificationCompletedEventArgs, which
        ''' lets callers match replies to lookups.
        ''' </summary>
        Public Overloads Sub GetIdentificationAsync(ByVal GetIdentificationRequest As GetIdentificationRequest, ByVal userState As Object)
            ' The bound callback is shared by all asynchronous lookups on this instance, so a
            ' single handler serves every pending call.
            If (Me.GetIdentificationOperationCompleted Is Nothing) Then
                Me.GetIdentificationOperationCompleted = AddressOf Me.OnGetIdentificationOperationCompleted
            End If
            ' The base class runs the lookup on a background operation and returns immediately.
            Me.InvokeAsync("GetIdentification", New Object() {GetIdentificationRequest}, Me.GetIdentificationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetIdentificationOperationCompleted(ByVal arg As Object)
            ' The event field is tested before the cast, so the cast is skipped when no handler is
            ' attached.
            If (Not (Me.GetIdentificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args receive Results so that a handler can reach the response at index
                ' 0.
                RaiseEvent GetIdentificationCompleted(Me, New GetIdentificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The plural lookup has its own action ending in getIdentificationsIn and its own request
        ''' and response types.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:getIdentificationsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetIdentifications(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> _
                                           ByVal GetIdentificationsRequest As GetIdentificationsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetIdentificationsResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetIdentificationsResponse
            ' The plural request still travels as one object, so the parameter array has exactly
            ' one element.
            Dim results() As Object = Me.Invoke("GetIdentifications", New Object() {GetIdentificationsRequest})
            ' Even a response covering many items is a single object here: results holds one
            ' GetIdentificationsResponse.
            Return CType(results(0),GetIdentificationsResponse)
        End Function
        
        ''' <summary>
        ''' The state is set to Nothing, as in the other single-argument overloads.
        ''' </summary>
        Public Overloads Sub GetIdentificationsAsync(ByVal GetIdentificationsRequest As GetIdentificationsRequest)
            Me.GetIdentificationsAsync(GetIdentificationsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' A user state lets a caller run several plural lookups at once and sort out their
        ''' replies.
        ''' </summary>
        Public Overloads Sub GetIdentificationsAsync(ByVal GetIdentificationsRequest As GetIdentificationsRequest, ByVal userState As Object)
            ' This binding is separate from the singular lookup's binding, so each operation
            ' raises only its own event.
            If (Me.GetIdentificationsOperationCompleted Is Nothing) Then
                Me.GetIdentificationsOperationCompleted = AddressOf Me.OnGetIdentificationsOperationCompleted
            End If
            ' The name GetIdentifications selects the plural operation's metadata, not the
            ' singular one's.
            Me.InvokeAsync("GetIdentifications", New Object() {GetIdentificationsRequest}, Me.GetIdentificationsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetIdentificationsOperationCompleted(ByVal arg As Object)
            ' Without subscribers, the lookup's result is discarded.
            If (Not (Me.GetIdentificationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetIdentificationsCompletedEventArgs carries the same four values as the other
                ' completion args in this class.
                RaiseEvent GetIdentificationsCompleted(Me, New GetIdentificationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The status query uses the common header and Bare literal binding, with an action ending
        ''' in getIdentificationStatusIn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:getIdentificationStatusIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetIdentificationStatus(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> _
                                                ByVal GetIdentificationStatusRequest As GetIdentificationStatusRequest) As <System.Xml.Serialization.XmlElementAttribute("GetIdentificationStatusResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetIdentificationStatusResponse
            ' Invoke here serializes GetIdentificationStatusRequest and waits synchronously for
            ' the status reply.
            Dim results() As Object = Me.Invoke("GetIdentificationStatus", New Object() {GetIdentificationStatusRequest})
            ' The status arrives as the GetIdentificationStatusResponse element at index 0.
            Return CType(results(0),GetIdentificationStatusResponse)
        End Function
        
        ''' <summary>
        ''' This overload starts the status query and passes Nothing as the user state.
        ''' </summary>
        Public Overloads Sub GetIdentificationStatusAsync(ByVal GetIdentificationStatusRequest As GetIdentificationStatusRequest)
            Me.GetIdentificationStatusAsync(GetIdentificationStatusRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The caller's userState is passed through to the completion event without change.
        ''' </summary>
        Public Overloads Sub GetIdentificationStatusAsync(ByVal GetIdentificationStatusRequest As GetIdentificationStatusRequest, ByVal userState As Object)
            ' The status callback is created on first use and kept for the proxy's lifetime.
            If (Me.GetIdentificationStatusOperationCompleted Is Nothing) Then
                Me.GetIdentificationStatusOperationCompleted = AddressOf Me.OnGetIdentificationStatusOperationCompleted
            End If
            ' Completion is delivered later through OnGetIdentificationStatusOperationCompleted.
            Me.InvokeAsync("GetIdentificationStatus", New Object() {GetIdentificationStatusRequest}, Me.GetIdentificationStatusOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetIdentificationStatusOperationCompleted(ByVal arg As Object)
            ' The check means no event args are allocated when nobody is listening.
            If (Not (Me.GetIdentificationStatusCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is set instead of Results when the status query fails.
                RaiseEvent GetIdentificationStatusCompleted(Me, New GetIdentificationStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action string is split over two literals joined with &amp;. Both parts are
        ''' constants, so the attribute still receives one compile-time string ending in
        ''' getAllIdentificationConsumptionPricesIn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:getAllIdentificationConsump" & _
            "tionPricesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetAllIdentificationConsumptionPrices(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> _
                                                              ByVal GetAllIdentificationConsumptionPricesRequest As GetAllIdentificationConsumptionPricesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetAllIdentificationConsumptionPricesResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> GetAllIdentificationConsumptionPricesResponse
            ' The operation name passed to Invoke is written in one piece, unlike the split action
            ' string above it.
            Dim results() As Object = Me.Invoke("GetAllIdentificationConsumptionPrices", New Object() {GetAllIdentificationConsumptionPricesRequest})
            ' The cast matches the declared return type, whose element is
            ' GetAllIdentificationConsumptionPricesResponse.
            Return CType(results(0),GetAllIdentificationConsumptionPricesResponse)
        End Function
        
        ''' <summary>
        ''' The price list is delivered only through GetAllIdentificationConsumptionPricesCompleted.
        ''' </summary>
        Public Overloads Sub GetAllIdentificationConsumptionPricesAsync(ByVal GetAllIdentificationConsumptionPricesRequest As GetAllIdentificationConsumptionPricesRequest)
            Me.GetAllIdentificationConsumptionPricesAsync(GetAllIdentificationConsumptionPricesRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState given here identifies this price request in the completion args.
        ''' </summary>
        Public Overloads Sub GetAllIdentificationConsumptionPricesAsync(ByVal GetAllIdentificationConsumptionPricesRequest As GetAllIdentificationConsumptionPricesRequest, ByVal userState As Object)
            ' Binding happens only when the field is still Nothing.
            If (Me.GetAllIdentificationConsumptionPricesOperationCompleted Is Nothing) Then
                Me.GetAllIdentificationConsumptionPricesOperationCompleted = AddressOf Me.OnGetAllIdentificationConsumptionPricesOperationCompleted
            End If
            ' This call shares metadata with GetAllIdentificationConsumptionPrices, including the
            ' authentication header.
            Me.InvokeAsync("GetAllIdentificationConsumptionPrices", New Object() {GetAllIdentificationConsumptionPricesRequest}, Me.GetAllIdentificationConsumptionPricesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAllIdentificationConsumptionPricesOperationCompleted(ByVal arg As Object)
            ' Without handlers, the fetched prices are silently dropped.
            If (Not (Me.GetAllIdentificationConsumptionPricesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is passed on unchanged, so the price response remains at index
                ' 0.
                RaiseEvent GetAllIdentificationConsumptionPricesCompleted(Me, New GetAllIdentificationConsumptionPricesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The same split-literal rule applies here: the concatenation is constant and yields an
        ''' action ending in determineAvailableContingentIn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:determineAvailableContingent" & _
            "In", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DetermineAvailableContingent(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> _
                                                     ByVal DetermineAvailableContingentRequest As DetermineAvailableContingentRequest) As <System.Xml.Serialization.XmlElementAttribute("DetermineAvailableContingentResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> DetermineAvailableContingentResponse
            ' Invoke blocks while the server determines availability, so the calling thread is
            ' held for the whole round trip.
            Dim results() As Object = Me.Invoke("DetermineAvailableContingent", New Object() {DetermineAvailableContingentRequest})
            ' DetermineAvailableContingentResponse is taken from the single result slot.
            Return CType(results(0),DetermineAvailableContingentResponse)
        End Function
        
        ''' <summary>
        ''' This overload gives the request no user state.
        ''' </summary>
        Public Overloads Sub DetermineAvailableContingentAsync(ByVal DetermineAvailableContingentRequest As DetermineAvailableContingentRequest)
            Me.DetermineAvailableContingentAsync(DetermineAvailableContingentRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Pass a distinct userState when several availability checks run at the same time.
        ''' </summary>
        Public Overloads Sub DetermineAvailableContingentAsync(ByVal DetermineAvailableContingentRequest As DetermineAvailableContingentRequest, ByVal userState As Object)
            ' The availability callback is bound lazily and reused afterwards.
            If (Me.DetermineAvailableContingentOperationCompleted Is Nothing) Then
                Me.DetermineAvailableContingentOperationCompleted = AddressOf Me.OnDetermineAvailableContingentOperationCompleted
            End If
            ' The request is queued asynchronously under the DetermineAvailableContingent
            ' operation name.
            Me.InvokeAsync("DetermineAvailableContingent", New Object() {DetermineAvailableContingentRequest}, Me.DetermineAvailableContingentOperationCompleted, userState)
        End Sub
        
        Private Sub OnDetermineAvailableContingentOperationCompleted(ByVal arg As Object)
            ' No event is raised, and no args are created, when no handler is attached.
            If (Not (Me.DetermineAvailableContingentCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers read availability from the typed args, after checking that Error is
                ' Nothing.
                RaiseEvent DetermineAvailableContingentCompleted(Me, New DetermineAvailableContingentCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action is split across two literals that join into one constant ending in
        ''' replaceTicketItemIdentificationIn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:replaceTicketItemIdentificati" & _
            "onIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ReplaceTicketItemIdentification(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> _
                                                        ByVal ReplaceTicketItemIdentificationRequest As ReplaceTicketItemIdentificationRequest) As <System.Xml.Serialization.XmlElementAttribute("ReplaceTicketItemIdentificationResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> ReplaceTicketItemIdentificationResponse
            ' One ReplaceTicketItemIdentificationRequest goes out as the bare body element.
            Dim results() As Object = Me.Invoke("ReplaceTicketItemIdentification", New Object() {ReplaceTicketItemIdentificationRequest})
            ' The reply is cast to ReplaceTicketItemIdentificationResponse from index 0.
            Return CType(results(0),ReplaceTicketItemIdentificationResponse)
        End Function
        
        ''' <summary>
        ''' This overload starts the replacement with Nothing as its state.
        ''' </summary>
        Public Overloads Sub ReplaceTicketItemIdentificationAsync(ByVal ReplaceTicketItemIdentificationRequest As ReplaceTicketItemIdentificationRequest)
            Me.ReplaceTicketItemIdentificationAsync(ReplaceTicketItemIdentificationRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The replace operation's own state object flows through to its completion event.
        ''' </summary>
        Public Overloads Sub ReplaceTicketItemIdentificationAsync(ByVal ReplaceTicketItemIdentificationRequest As ReplaceTicketItemIdentificationRequest, ByVal userState As Object)
            ' A separate field keeps the replace callback apart from the add and remove callbacks.
            If (Me.ReplaceTicketItemIdentificationOperationCompleted Is Nothing) Then
                Me.ReplaceTicketItemIdentificationOperationCompleted = AddressOf Me.OnReplaceTicketItemIdentificationOperationCompleted
            End If
            ' The operation name must stay in line with ReplaceTicketItemIdentification.
            Me.InvokeAsync("ReplaceTicketItemIdentification", New Object() {ReplaceTicketItemIdentificationRequest}, Me.ReplaceTicketItemIdentificationOperationCompleted, userState)
        End Sub
        
        Private Sub OnReplaceTicketItemIdentificationOperationCompleted(ByVal arg As Object)
            ' If ReplaceTicketItemIdentificationCompleted has no handler, the outcome of the
            ' replacement is not reported.
            If (Not (Me.ReplaceTicketItemIdentificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion values pass through as they are.
                RaiseEvent ReplaceTicketItemIdentificationCompleted(Me, New ReplaceTicketItemIdentificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The add operation's action fits on one line, so no concatenation is needed; it ends in
        ''' addTicketItemIdentificationIn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:addTicketItemIdentificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AddTicketItemIdentification(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> _
                                                     ByVal AddTicketItemIdentificationRequest As AddTicketItemIdentificationRequest) As <System.Xml.Serialization.XmlElementAttribute("AddTicketItemIdentificationResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> AddTicketItemIdentificationResponse
            ' The call waits for the server to process the addition before it returns.
            Dim results() As Object = Me.Invoke("AddTicketItemIdentification", New Object() {AddTicketItemIdentificationRequest})
            ' The only result slot holds AddTicketItemIdentificationResponse.
            Return CType(results(0),AddTicketItemIdentificationResponse)
        End Function
        
        ''' <summary>
        ''' Nothing is passed as the user state.
        ''' </summary>
        Public Overloads Sub AddTicketItemIdentificationAsync(ByVal AddTicketItemIdentificationRequest As AddTicketItemIdentificationRequest)
            Me.AddTicketItemIdentificationAsync(AddTicketItemIdentificationRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The caller's state is kept for the completion event args.
        ''' </summary>
        Public Overloads Sub AddTicketItemIdentificationAsync(ByVal AddTicketItemIdentificationRequest As AddTicketItemIdentificationRequest, ByVal userState As Object)
            ' The add callback is created on the first asynchronous add.
            If (Me.AddTicketItemIdentificationOperationCompleted Is Nothing) Then
                Me.AddTicketItemIdentificationOperationCompleted = AddressOf Me.OnAddTicketItemIdentificationOperationCompleted
            End If
            ' The request is dispatched in the background; the method returns before the server
            ' replies.
            Me.InvokeAsync("AddTicketItemIdentification", New Object() {AddTicketItemIdentificationRequest}, Me.AddTicketItemIdentificationOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddTicketItemIdentificationOperationCompleted(ByVal arg As Object)
            ' Without a handler, the result of the addition is discarded.
            If (Not (Me.AddTicketItemIdentificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors from the add arrive in the Error property of these args.
                RaiseEvent AddTicketItemIdentificationCompleted(Me, New AddTicketItemIdentificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The literals are joined at compile time into one action ending in
        ''' removeTicketItemIdentificationIn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/salesws:removeTicketItemIdentificatio" & _
            "nIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RemoveTicketItemIdentification(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> _
                                                       ByVal RemoveTicketItemIdentificationRequest As RemoveTicketItemIdentificationRequest) As <System.Xml.Serialization.XmlElementAttribute("RemoveTicketItemIdentificationResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> RemoveTicketItemIdentificationResponse
            ' The remove request is sent alone in the body under the same authentication header.
            Dim results() As Object = Me.Invoke("RemoveTicketItemIdentification", New Object() {RemoveTicketItemIdentificationRequest})
            ' RemoveTicketItemIdentificationResponse is read from results(0).
            Return CType(results(0),RemoveTicketItemIdentificationResponse)
        End Function
        
        ''' <summary>
        ''' This overload starts the removal with no user state.
        ''' </summary>
        Public Overloads Sub RemoveTicketItemIdentificationAsync(ByVal RemoveTicketItemIdentificationRequest As RemoveTicketItemIdentificationRequest)
            Me.RemoveTicketItemIdentificationAsync(RemoveTicketItemIdentificationRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Give each pending removal its own state if its completions must be matched later.
        ''' </summary>
        Public Overloads Sub RemoveTicketItemIdentificationAsync(ByVal RemoveTicketItemIdentificationRequest As RemoveTicketItemIdentificationRequest, ByVal userState As Object)
            ' The remove callback is bound once and then reused.
            If (Me.RemoveTicketItemIdentificationOperationCompleted Is Nothing) Then
                Me.RemoveTicketItemIdentificationOperationCompleted = AddressOf Me.OnRemoveTicketItemIdentificationOperationCompleted
            End If
            ' The name RemoveTicketItemIdentification links this call to the matching blocking
            ' function's attributes.
            Me.InvokeAsync("RemoveTicketItemIdentification", New Object() {RemoveTicketItemIdentificationRequest}, Me.RemoveTicketItemIdentificationOperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveTicketItemIdentificationOperationCompleted(ByVal arg As Object)
            ' If nobody subscribes, the removal result is dropped.
            If (Not (Me.RemoveTicketItemIdentificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args pass on Results, Error, Cancelled and UserState as received.
                RaiseEvent RemoveTicketItemIdentificationCompleted(Me, New RemoveTicketItemIdentificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike every other action in this file, this SOAPAction sits under inventoryws instead
        ''' of salesws. The request and response elements still use the salesmsgs namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/inventoryws:calculateOrderItemPriceI" & _
            "n", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CalculateOrderItemPrice(<System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> _
                                                ByVal CalculateOrderItemPriceRequest As CalculateOrderItemPriceRequest) As <System.Xml.Serialization.XmlElementAttribute("CalculateOrderItemPriceResponse", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")> CalculateOrderItemPriceResponse
            ' The price calculation is a blocking round trip that returns only after the server
            ' has priced the item.
            Dim results() As Object = Me.Invoke("CalculateOrderItemPrice", New Object() {CalculateOrderItemPriceRequest})
            ' The calculated price comes back as CalculateOrderItemPriceResponse at index 0.
            Return CType(results(0),CalculateOrderItemPriceResponse)
        End Function
        
        ''' <summary>
        ''' This overload starts the price calculation with Nothing as its state.
        ''' </summary>
        Public Overloads Sub CalculateOrderItemPriceAsync(ByVal CalculateOrderItemPriceRequest As CalculateOrderItemPriceRequest)
            Me.CalculateOrderItemPriceAsync(CalculateOrderItemPriceRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The state given here comes back with the calculated price in the completion event.
        ''' </summary>
        Public Overloads Sub CalculateOrderItemPriceAsync(ByVal CalculateOrderItemPriceRequest As CalculateOrderItemPriceRequest, ByVal userState As Object)
            ' The price callback field is set on first use only.
            If (Me.CalculateOrderItemPriceOperationCompleted Is Nothing) Then
                Me.CalculateOrderItemPriceOperationCompleted = AddressOf Me.OnCalculateOrderItemPriceOperationCompleted
            End If
            ' InvokeAsync uses the inventoryws action taken from the blocking method's attribute
            ' through this operation name.
            Me.InvokeAsync("CalculateOrderItemPrice", New Object() {CalculateOrderItemPriceRequest}, Me.CalculateOrderItemPriceOperationCompleted, userState)
        End Sub
        
        Private Sub OnCalculateOrderItemPriceOperationCompleted(ByVal arg As Object)
            ' Without a handler, the calculated price is never delivered.
            If (Not (Me.CalculateOrderItemPriceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The price result reaches handlers through
                ' CalculateOrderItemPriceCompletedEventArgs, which is built from the base class's
                ' completion data.
                RaiseEvent CalculateOrderItemPriceCompleted(Me, New CalculateOrderItemPriceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
