' Wraps SOAP operations of a remote configuration service as methods on the client proxy class:
' saving and reading destination catalogs, and setting or reading the catalogs, sales channels and
' contractors assigned to a destination or an organization. Each synchronous method passes its
' arguments to the base Invoke under the operation's name. Invoke uses that method's attributes to
' build a wrapped, literal document request that carries the AuthenticationHeaderValue member as a
' SOAP header, and the method then casts the first element of the returned array. The Async
' overloads call InvokeAsync with a completion delegate cached in a field on first use. That
' delegate turns the InvokeCompletedEventArgs into the operation's typed event arguments and
' raises the matching Completed event, but only when a handler is attached. Option Strict Off
' relaxes conversion checks here, so a result of an unexpected type fails only at run time, inside
' the explicit CType calls.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConfigurationService
    
    Partial Public Class ConfigurationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveDestinationCatalog", RequestElementName:="SaveDestinationCatalogRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveDestinationCatalog(ByVal DestinationCatalog As DestinationCatalog) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
            ' Invoke looks up the proxy method with exactly this name to find its SOAP attributes,
            ' so the string must stay identical to the method name; renaming one without the other
            ' breaks the call. The catalog becomes the only child of the
            ' SaveDestinationCatalogRequest wrapper. A SOAP fault is thrown here as a
            ' SoapException and a transport failure as a WebException.
            Dim results() As Object = Me.Invoke("SaveDestinationCatalog", New Object() {DestinationCatalog})
            ' Element 0 of the returned array is the return value, read from the Id element of the
            ' response; there are no ByRef parameters, so nothing follows it. CType of Nothing to
            ' String gives Nothing, so a response without an Id reaches the caller as Nothing
            ' instead of failing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveDestinationCatalogAsync(ByVal DestinationCatalog As DestinationCatalog)
            ' Passing Nothing as userState makes every such call share one key. The base class
            ' keeps pending async calls by user state, so starting a second call this way before
            ' the first completes is rejected with an ArgumentException.
            Me.SaveDestinationCatalogAsync(DestinationCatalog, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveDestinationCatalogAsync(ByVal DestinationCatalog As DestinationCatalog, ByVal userState As Object)
            ' The callback delegate is built once and cached in this field, so later calls reuse
            ' it instead of creating a new one per request.
            If (Me.SaveDestinationCatalogOperationCompleted Is Nothing) Then
                Me.SaveDestinationCatalogOperationCompleted = AddressOf Me.OnSaveDestinationCatalogOperationCompleted
            End If
            ' Returns at once. The request runs in the background, and the outcome arrives only
            ' through OnSaveDestinationCatalogOperationCompleted, on the synchronization context
            ' captured when this call was made (the UI thread in a Windows Forms or WPF app).
            Me.InvokeAsync("SaveDestinationCatalog", New Object() {DestinationCatalog}, Me.SaveDestinationCatalogOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback handed to InvokeAsync. The base class passes its InvokeCompletedEventArgs typed
        ''' as Object, which is why the cast below is needed.
        ''' </summary>
        Private Sub OnSaveDestinationCatalogOperationCompleted(ByVal arg As Object)
            ' SaveDestinationCatalogCompletedEvent is the hidden field behind the event. With no
            ' subscriber, the completion is dropped without notice, including any Error it
            ' carries.
            If (Not (Me.SaveDestinationCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error holds the exception the synchronous call would have thrown, such as a
                ' SoapException for a fault, so handlers should check it and Cancelled before
                ' using the results.
                RaiseEvent SaveDestinationCatalogCompleted(Me, New SaveDestinationCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetDestinationCatalog", RequestElementName:="GetDestinationCatalogRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDestinationCatalog(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("DestinationCatalog")> DestinationCatalog
            ' The Id string is the single child of GetDestinationCatalogRequest. A Nothing Id is
            ' left out of the request rather than sent as an empty element.
            Dim results() As Object = Me.Invoke("GetDestinationCatalog", New Object() {Id})
            ' The response's DestinationCatalog element is deserialized into a DestinationCatalog
            ' object. If that element is absent the cast yields Nothing, so callers should test
            ' for it.
            Return CType(results(0),DestinationCatalog)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDestinationCatalogAsync(ByVal Id As String)
            ' Same as the two-argument overload with no user state, so only one of these calls may
            ' be pending on this proxy at a time.
            Me.GetDestinationCatalogAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDestinationCatalogAsync(ByVal Id As String, ByVal userState As Object)
            ' The completion delegate is created lazily, and every GetDestinationCatalog async
            ' call on this proxy instance shares it.
            If (Me.GetDestinationCatalogOperationCompleted Is Nothing) Then
                Me.GetDestinationCatalogOperationCompleted = AddressOf Me.OnGetDestinationCatalogOperationCompleted
            End If
            ' The userState given here comes back unchanged as the completed event's UserState.
            ' That lets a caller match results to requests when several lookups run at once,
            ' provided each one uses a distinct state object.
            Me.InvokeAsync("GetDestinationCatalog", New Object() {Id}, Me.GetDestinationCatalogOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when a GetDestinationCatalog async call ends, whether it succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnGetDestinationCatalogOperationCompleted(ByVal arg As Object)
            ' Without a handler the fetched catalog is discarded, so subscribe to
            ' GetDestinationCatalogCompleted before starting the call.
            If (Not (Me.GetDestinationCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments receive the raw Results array, with the catalog in
                ' element 0 after a successful call.
                RaiseEvent GetDestinationCatalogCompleted(Me, New GetDestinationCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetDestinationCatalogs", RequestElementName:="GetDestinationCatalogsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDestinationCatalogs(ByVal SearchCriteria As DestinationCatalogSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("DestinationCatalogs")> DestinationCatalog()
            ' The search criteria object is the only parameter, serialized under the
            ' GetDestinationCatalogsRequest wrapper in the configuration message namespace.
            Dim results() As Object = Me.Invoke("GetDestinationCatalogs", New Object() {SearchCriteria})
            ' The deserializer already built a DestinationCatalog array from the
            ' DestinationCatalogs elements, so this cast only restores the static type for the
            ' caller.
            Return CType(results(0),DestinationCatalog())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetDestinationCatalogsAsync(ByVal SearchCriteria As DestinationCatalogSearchCriteria)
            ' Delegates with a Nothing user state. Two overlapping searches started through this
            ' overload conflict in the base class's table of pending calls.
            Me.GetDestinationCatalogsAsync(SearchCriteria, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDestinationCatalogsAsync(ByVal SearchCriteria As DestinationCatalogSearchCriteria, ByVal userState As Object)
            ' The delegate is created on the first asynchronous search and kept for the lifetime
            ' of the proxy object.
            If (Me.GetDestinationCatalogsOperationCompleted Is Nothing) Then
                Me.GetDestinationCatalogsOperationCompleted = AddressOf Me.OnGetDestinationCatalogsOperationCompleted
            End If
            ' The criteria object is captured into the argument array now and serialized when the
            ' request is sent, so it should not be changed until the completed event fires.
            Me.InvokeAsync("GetDestinationCatalogs", New Object() {SearchCriteria}, Me.GetDestinationCatalogsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base class's completion record for a GetDestinationCatalogs call made
        ''' through InvokeAsync.
        ''' </summary>
        Private Sub OnGetDestinationCatalogsOperationCompleted(ByVal arg As Object)
            ' The check avoids building event arguments nobody will read. It also means a failed
            ' search goes unreported when no handler is attached.
            If (Not (Me.GetDestinationCatalogsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Element 0 of Results holds the DestinationCatalog array when the call succeeded.
                RaiseEvent GetDestinationCatalogsCompleted(Me, New GetDestinationCatalogsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedCatalogsOfDestinationCatalog", RequestElementName:="SetAssignedCatalogsOfDestinationCatalogRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetAssignedCatalogsOfDestinationCatalog(ByVal DestinationCatalogId As String, <System.Xml.Serialization.XmlElementAttribute("CatalogId")> ByVal CatalogId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' CatalogId carries XmlElementAttribute, so the array is written as repeated CatalogId
            ' elements directly under the request wrapper, not inside a container element. For
            ' example, {"A", "B"} becomes two sibling CatalogId elements after the
            ' DestinationCatalogId element. The order of the object array must match the parameter
            ' order of this method, because Invoke maps the values by position.
            Dim results() As Object = Me.Invoke("SetAssignedCatalogsOfDestinationCatalog", New Object() {DestinationCatalogId, CatalogId})
            ' The Result element is read as a Boolean. CType turns Nothing into False, so False
            ' alone does not show whether the service reported failure or sent no value.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetAssignedCatalogsOfDestinationCatalogAsync(ByVal DestinationCatalogId As String, ByVal CatalogId() As String)
            ' Forwards with a Nothing user state and the same two arguments in the same order.
            Me.SetAssignedCatalogsOfDestinationCatalogAsync(DestinationCatalogId, CatalogId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetAssignedCatalogsOfDestinationCatalogAsync(ByVal DestinationCatalogId As String, ByVal CatalogId() As String, ByVal userState As Object)
            ' The delegate field is filled only once; afterwards the existing delegate is reused
            ' for every assignment call.
            If (Me.SetAssignedCatalogsOfDestinationCatalogOperationCompleted Is Nothing) Then
                Me.SetAssignedCatalogsOfDestinationCatalogOperationCompleted = AddressOf Me.OnSetAssignedCatalogsOfDestinationCatalogOperationCompleted
            End If
            ' The argument order {DestinationCatalogId, CatalogId} matches the synchronous
            ' method's signature, which the base class uses to serialize the request.
            Me.InvokeAsync("SetAssignedCatalogsOfDestinationCatalog", New Object() {DestinationCatalogId, CatalogId}, Me.SetAssignedCatalogsOfDestinationCatalogOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for SetAssignedCatalogsOfDestinationCatalog, run on the context
        ''' captured when InvokeAsync was called.
        ''' </summary>
        Private Sub OnSetAssignedCatalogsOfDestinationCatalogOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the Boolean outcome and any error from the assignment are
            ' lost.
            If (Not (Me.SetAssignedCatalogsOfDestinationCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed through whole, and element 0 holds the boxed Boolean that the
                ' synchronous version would have returned.
                RaiseEvent SetAssignedCatalogsOfDestinationCatalogCompleted(Me, New SetAssignedCatalogsOfDestinationCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedCatalogsOfDestinationCatalog", RequestElementName:="GetAssignedCatalogsOfDestinationCatalogRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedCatalogsOfDestinationCatalog(ByVal DestinationCatalogId As String) As <System.Xml.Serialization.XmlElementAttribute("Catalogs")> Catalog()
            ' Only the destination catalog id is sent. The reply lists the catalogs currently
            ' assigned to it, under the Catalogs element.
            Dim results() As Object = Me.Invoke("GetAssignedCatalogsOfDestinationCatalog", New Object() {DestinationCatalogId})
            ' The cast gives the caller a typed Catalog array. Any conversion problem would
            ' surface here as an InvalidCastException, since Option Strict Off does not check it
            ' at compile time.
            Return CType(results(0),Catalog())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAssignedCatalogsOfDestinationCatalogAsync(ByVal DestinationCatalogId As String)
            ' Convenience overload with no user state, so it cannot run alongside another call of
            ' this operation that also has no state.
            Me.GetAssignedCatalogsOfDestinationCatalogAsync(DestinationCatalogId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAssignedCatalogsOfDestinationCatalogAsync(ByVal DestinationCatalogId As String, ByVal userState As Object)
            ' The callback field is filled lazily on first use and left in place afterwards.
            If (Me.GetAssignedCatalogsOfDestinationCatalogOperationCompleted Is Nothing) Then
                Me.GetAssignedCatalogsOfDestinationCatalogOperationCompleted = AddressOf Me.OnGetAssignedCatalogsOfDestinationCatalogOperationCompleted
            End If
            ' Starts the lookup in the background. The result is delivered only through
            ' GetAssignedCatalogsOfDestinationCatalogCompleted.
            Me.InvokeAsync("GetAssignedCatalogsOfDestinationCatalog", New Object() {DestinationCatalogId}, Me.GetAssignedCatalogsOfDestinationCatalogOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Converts the base class's completion record into the operation's own event arguments.
        ''' </summary>
        Private Sub OnGetAssignedCatalogsOfDestinationCatalogOperationCompleted(ByVal arg As Object)
            ' The hidden event field is Nothing when no handler is attached, and in that case
            ' nothing is raised.
            If (Not (Me.GetAssignedCatalogsOfDestinationCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The user state from the original call is handed back so a handler can tell which
                ' destination catalog the answer belongs to.
                RaiseEvent GetAssignedCatalogsOfDestinationCatalogCompleted(Me, New GetAssignedCatalogsOfDestinationCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedSalesChannelsOfDestin"& _ 
            "ation", RequestElementName:="SetAssignedSalesChannelsOfDestinationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetAssignedSalesChannelsOfDestination(ByVal DestinationId As String, <System.Xml.Serialization.XmlElementAttribute("SalesChannelId")> ByVal SalesChannelId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' The SOAP action on this method is built from two string pieces joined with &. Their
            ' joined value must still equal the service's action exactly, because it is sent as
            ' the SOAPAction header. SalesChannelId values are serialized as repeated
            ' SalesChannelId elements after DestinationId.
            Dim results() As Object = Me.Invoke("SetAssignedSalesChannelsOfDestination", New Object() {DestinationId, SalesChannelId})
            ' False comes back both for an explicit False Result and for a missing one, because
            ' CType converts Nothing to False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetAssignedSalesChannelsOfDestinationAsync(ByVal DestinationId As String, ByVal SalesChannelId() As String)
            ' Forwards both arguments with a Nothing user state, so overlapping calls through this
            ' overload collide in the base class.
            Me.SetAssignedSalesChannelsOfDestinationAsync(DestinationId, SalesChannelId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetAssignedSalesChannelsOfDestinationAsync(ByVal DestinationId As String, ByVal SalesChannelId() As String, ByVal userState As Object)
            ' Creates the completion delegate only when it is first needed.
            If (Me.SetAssignedSalesChannelsOfDestinationOperationCompleted Is Nothing) Then
                Me.SetAssignedSalesChannelsOfDestinationOperationCompleted = AddressOf Me.OnSetAssignedSalesChannelsOfDestinationOperationCompleted
            End If
            ' The two arguments are packed in signature order, destination first and sales channel
            ' ids second, as the base class expects.
            Me.InvokeAsync("SetAssignedSalesChannelsOfDestination", New Object() {DestinationId, SalesChannelId}, Me.SetAssignedSalesChannelsOfDestinationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs when the sales channel assignment for a destination finishes, fails or is
        ''' cancelled.
        ''' </summary>
        Private Sub OnSetAssignedSalesChannelsOfDestinationOperationCompleted(ByVal arg As Object)
            ' A finished call with no subscriber is ignored, so errors from the service go
            ' unnoticed unless a handler is attached.
            If (Not (Me.SetAssignedSalesChannelsOfDestinationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Wraps Results, Error, Cancelled and UserState unchanged into the operation's
                ' typed event arguments.
                RaiseEvent SetAssignedSalesChannelsOfDestinationCompleted(Me, New SetAssignedSalesChannelsOfDestinationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedSalesChannelsOfDesti"& _ 
            "nation", RequestElementName:="GetAssignedSalesChannelsOfDestinationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedSalesChannelsOfDestination(ByVal DestinationId As String) As <System.Xml.Serialization.XmlElementAttribute("SalesChannels")> SalesChannel()
            ' Sends the destination id and receives the assigned sales channels under the
            ' SalesChannels element.
            Dim results() As Object = Me.Invoke("GetAssignedSalesChannelsOfDestination", New Object() {DestinationId})
            ' The cast returns the SalesChannel array built by the XML deserializer; the value in
            ' element 0 is typed only as Object.
            Return CType(results(0),SalesChannel())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAssignedSalesChannelsOfDestinationAsync(ByVal DestinationId As String)
            ' Uses a Nothing user state, so only one of these calls may be pending at once on this
            ' proxy.
            Me.GetAssignedSalesChannelsOfDestinationAsync(DestinationId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAssignedSalesChannelsOfDestinationAsync(ByVal DestinationId As String, ByVal userState As Object)
            ' Lazy setup of the completion delegate, shared by all later async calls of this
            ' operation.
            If (Me.GetAssignedSalesChannelsOfDestinationOperationCompleted Is Nothing) Then
                Me.GetAssignedSalesChannelsOfDestinationOperationCompleted = AddressOf Me.OnGetAssignedSalesChannelsOfDestinationOperationCompleted
            End If
            ' Returns immediately, and the sales channels arrive later through
            ' GetAssignedSalesChannelsOfDestinationCompleted.
            Me.InvokeAsync("GetAssignedSalesChannelsOfDestination", New Object() {DestinationId}, Me.GetAssignedSalesChannelsOfDestinationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Callback invoked by the base class with an InvokeCompletedEventArgs passed as Object.
        ''' </summary>
        Private Sub OnGetAssignedSalesChannelsOfDestinationOperationCompleted(ByVal arg As Object)
            ' Raising is skipped when the event has no handler, so the fetched data is simply
            ' dropped.
            If (Not (Me.GetAssignedSalesChannelsOfDestinationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments hold the same Results array that the synchronous call would
                ' have unpacked.
                RaiseEvent GetAssignedSalesChannelsOfDestinationCompleted(Me, New GetAssignedSalesChannelsOfDestinationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedContractorsOfDestinati"& _ 
            "on", RequestElementName:="SetAssignedContractorsOfDestinationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetAssignedContractorsOfDestination(ByVal DestinationId As String, <System.Xml.Serialization.XmlElementAttribute("ContractorId")> ByVal ContractorId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' ContractorId is written as repeated ContractorId elements following DestinationId.
            ' An empty array sends no ContractorId elements at all.
            Dim results() As Object = Me.Invoke("SetAssignedContractorsOfDestination", New Object() {DestinationId, ContractorId})
            ' The Boolean outcome comes from the Result element, and a missing value becomes
            ' False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetAssignedContractorsOfDestinationAsync(ByVal DestinationId As String, ByVal ContractorId() As String)
            ' Two-argument form with a Nothing user state, subject to the one-pending-call limit
            ' that the base class applies to a shared state.
            Me.SetAssignedContractorsOfDestinationAsync(DestinationId, ContractorId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetAssignedContractorsOfDestinationAsync(ByVal DestinationId As String, ByVal ContractorId() As String, ByVal userState As Object)
            ' The delegate is allocated on first use and reused afterwards.
            If (Me.SetAssignedContractorsOfDestinationOperationCompleted Is Nothing) Then
                Me.SetAssignedContractorsOfDestinationOperationCompleted = AddressOf Me.OnSetAssignedContractorsOfDestinationOperationCompleted
            End If
            ' DestinationId and ContractorId are passed in the same order as in the synchronous
            ' signature.
            Me.InvokeAsync("SetAssignedContractorsOfDestination", New Object() {DestinationId, ContractorId}, Me.SetAssignedContractorsOfDestinationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for contractor assignment on a destination.
        ''' </summary>
        Private Sub OnSetAssignedContractorsOfDestinationOperationCompleted(ByVal arg As Object)
            ' With no subscriber attached, the completion and any exception it carries are
            ' discarded.
            If (Not (Me.SetAssignedContractorsOfDestinationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards the raw completion data to subscribers through the typed event
                ' arguments.
                RaiseEvent SetAssignedContractorsOfDestinationCompleted(Me, New SetAssignedContractorsOfDestinationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedContractorsOfDestina"& _ 
            "tion", RequestElementName:="GetAssignedContractorsOfDestinationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedContractorsOfDestination(ByVal DestinationId As String) As <System.Xml.Serialization.XmlElementAttribute("Contractors")> Contractor()
            ' Requests the contractors assigned to one destination; they come back under the
            ' Contractors element.
            Dim results() As Object = Me.Invoke("GetAssignedContractorsOfDestination", New Object() {DestinationId})
            ' Casts the deserialized result to a Contractor array for the caller.
            Return CType(results(0),Contractor())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAssignedContractorsOfDestinationAsync(ByVal DestinationId As String)
            ' Calls the full overload with no user state, so it cannot overlap with another call
            ' of the same kind that has no state.
            Me.GetAssignedContractorsOfDestinationAsync(DestinationId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAssignedContractorsOfDestinationAsync(ByVal DestinationId As String, ByVal userState As Object)
            ' Fills the delegate field once for all later async lookups of destination
            ' contractors.
            If (Me.GetAssignedContractorsOfDestinationOperationCompleted Is Nothing) Then
                Me.GetAssignedContractorsOfDestinationOperationCompleted = AddressOf Me.OnGetAssignedContractorsOfDestinationOperationCompleted
            End If
            ' Starts the request in the background; the outcome is available only through
            ' GetAssignedContractorsOfDestinationCompleted.
            Me.InvokeAsync("GetAssignedContractorsOfDestination", New Object() {DestinationId}, Me.GetAssignedContractorsOfDestinationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the captured synchronization context after the destination contractor lookup
        ''' ends.
        ''' </summary>
        Private Sub OnGetAssignedContractorsOfDestinationOperationCompleted(ByVal arg As Object)
            ' Nothing is raised, and the result is lost, unless a handler is attached.
            If (Not (Me.GetAssignedContractorsOfDestinationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the contractors array, in Results element 0, along with Error, Cancelled
                ' and UserState.
                RaiseEvent GetAssignedContractorsOfDestinationCompleted(Me, New GetAssignedContractorsOfDestinationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedSalesChannelsOfOrga"& _ 
            "nization", RequestElementName:="SetAssignedSalesChannelsOfOrganizationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetAssignedSalesChannelsOfOrganization(ByVal OrganizationId As String, <System.Xml.Serialization.XmlElementAttribute("SalesChannelId")> ByVal SalesChannelId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' Uses the same request shape as the destination version, except that the first child
            ' is OrganizationId: one id followed by repeated SalesChannelId elements.
            Dim results() As Object = Me.Invoke("SetAssignedSalesChannelsOfOrganization", New Object() {OrganizationId, SalesChannelId})
            ' Reads the Result Boolean, and Nothing becomes False through CType.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetAssignedSalesChannelsOfOrganizationAsync(ByVal OrganizationId As String, ByVal SalesChannelId() As String)
            ' Forwards with a Nothing user state, which limits it to one pending call at a time.
            Me.SetAssignedSalesChannelsOfOrganizationAsync(OrganizationId, SalesChannelId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetAssignedSalesChannelsOfOrganizationAsync(ByVal OrganizationId As String, ByVal SalesChannelId() As String, ByVal userState As Object)
            ' Lazy creation of the completion delegate for organization sales channel assignment.
            If (Me.SetAssignedSalesChannelsOfOrganizationOperationCompleted Is Nothing) Then
                Me.SetAssignedSalesChannelsOfOrganizationOperationCompleted = AddressOf Me.OnSetAssignedSalesChannelsOfOrganizationOperationCompleted
            End If
            ' The argument array keeps the order OrganizationId, then SalesChannelId, matching the
            ' synchronous signature that Invoke uses.
            Me.InvokeAsync("SetAssignedSalesChannelsOfOrganization", New Object() {OrganizationId, SalesChannelId}, Me.SetAssignedSalesChannelsOfOrganizationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for SetAssignedSalesChannelsOfOrganization.
        ''' </summary>
        Private Sub OnSetAssignedSalesChannelsOfOrganizationOperationCompleted(ByVal arg As Object)
            ' Completions with no handler attached are ignored, including failures.
            If (Not (Me.SetAssignedSalesChannelsOfOrganizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Hands the raw completion fields to the typed event arguments for subscribers.
                RaiseEvent SetAssignedSalesChannelsOfOrganizationCompleted(Me, New SetAssignedSalesChannelsOfOrganizationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedSalesChannelsOfOrga"& _ 
            "nization", RequestElementName:="GetAssignedSalesChannelsOfOrganizationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedSalesChannelsOfOrganization(ByVal OrganizationId As String) As <System.Xml.Serialization.XmlElementAttribute("SalesChannels")> SalesChannel()
            ' Sends only the organization id and receives the assigned sales channels under the
            ' SalesChannels element.
            Dim results() As Object = Me.Invoke("GetAssignedSalesChannelsOfOrganization", New Object() {OrganizationId})
            ' Restores the SalesChannel array type on the deserialized result held as Object in
            ' element 0.
            Return CType(results(0),SalesChannel())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAssignedSalesChannelsOfOrganizationAsync(ByVal OrganizationId As String)
            ' Overload without a user state; starting a second such call before the first
            ' completes is rejected.
            Me.GetAssignedSalesChannelsOfOrganizationAsync(OrganizationId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAssignedSalesChannelsOfOrganizationAsync(ByVal OrganizationId As String, ByVal userState As Object)
            ' The delegate is built on the first call and cached for later ones.
            If (Me.GetAssignedSalesChannelsOfOrganizationOperationCompleted Is Nothing) Then
                Me.GetAssignedSalesChannelsOfOrganizationOperationCompleted = AddressOf Me.OnGetAssignedSalesChannelsOfOrganizationOperationCompleted
            End If
            ' Returns immediately; the result comes through
            ' GetAssignedSalesChannelsOfOrganizationCompleted with the given user state.
            Me.InvokeAsync("GetAssignedSalesChannelsOfOrganization", New Object() {OrganizationId}, Me.GetAssignedSalesChannelsOfOrganizationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the completion record for the organization sales channel lookup.
        ''' </summary>
        Private Sub OnGetAssignedSalesChannelsOfOrganizationOperationCompleted(ByVal arg As Object)
            ' Skips raising the event when no handler is attached.
            If (Not (Me.GetAssignedSalesChannelsOfOrganizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Builds the typed event arguments from the base class's Results, Error, Cancelled
                ' and UserState.
                RaiseEvent GetAssignedSalesChannelsOfOrganizationCompleted(Me, New GetAssignedSalesChannelsOfOrganizationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedContractorsOfOrganiz"& _ 
            "ation", RequestElementName:="SetAssignedContractorsOfOrganizationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetAssignedContractorsOfOrganization(ByVal OrganizationId As String, <System.Xml.Serialization.XmlElementAttribute("ContractorId")> ByVal ContractorId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' OrganizationId is followed by the contractor ids as repeated ContractorId elements.
            ' A Nothing array sends no such elements.
            Dim results() As Object = Me.Invoke("SetAssignedContractorsOfOrganization", New Object() {OrganizationId, ContractorId})
            ' The Boolean reply is taken from the Result element, and a missing Result reads as
            ' False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetAssignedContractorsOfOrganizationAsync(ByVal OrganizationId As String, ByVal ContractorId() As String)
            ' Two-argument form with a Nothing user state, so overlapping calls through it are
            ' rejected by the base class.
            Me.SetAssignedContractorsOfOrganizationAsync(OrganizationId, ContractorId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetAssignedContractorsOfOrganizationAsync(ByVal OrganizationId As String, ByVal ContractorId() As String, ByVal userState As Object)
            ' Fills the completion delegate once, on the first call.
            If (Me.SetAssignedContractorsOfOrganizationOperationCompleted Is Nothing) Then
                Me.SetAssignedContractorsOfOrganizationOperationCompleted = AddressOf Me.OnSetAssignedContractorsOfOrganizationOperationCompleted
            End If
            ' Packs OrganizationId then ContractorId, in the order the synchronous method declares
            ' them.
            Me.InvokeAsync("SetAssignedContractorsOfOrganization", New Object() {OrganizationId, ContractorId}, Me.SetAssignedContractorsOfOrganizationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion callback for contractor assignment on an organization.
        ''' </summary>
        Private Sub OnSetAssignedContractorsOfOrganizationOperationCompleted(ByVal arg As Object)
            ' With no subscriber, the outcome of the assignment is discarded.
            If (Not (Me.SetAssignedContractorsOfOrganizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the typed completion event carrying the raw results, error, cancellation
                ' flag and user state.
                RaiseEvent SetAssignedContractorsOfOrganizationCompleted(Me, New SetAssignedContractorsOfOrganizationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedContractorsOfOrganiz"& _ 
            "ation", RequestElementName:="GetAssignedContractorsOfOrganizationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedContractorsOfOrganization(ByVal OrganizationId As String) As <System.Xml.Serialization.XmlElementAttribute("Contractors")> Contractor()
            ' Sends the organization id and receives its assigned contractors under the
            ' Contractors element; faults surface here as exceptions.
            Dim results() As Object = Me.Invoke("GetAssignedContractorsOfOrganization", New Object() {OrganizationId})
            ' The cast gives the caller the Contractor array that the deserializer built from the
            ' response.
            Return CType(results(0),Contractor())
        End Function
        
    End Class
    
End Namespace
