Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ContactService
    
    ''' <summary>
    ''' SOAP client proxy for the contact service. Each operation has a blocking method, two
    ''' asynchronous overloads and a completion handler. XmlInclude registers PagingRequest with the
    ''' XML serializer, so an instance of that type passed where its base type is declared can still
    ''' be serialized.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Torvozo.ContactService", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactws"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PagingRequest))>  _
    Public Class TorvozoContactService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the header sent with every operation. All calls made through this instance share
        ''' it.
        ''' </summary>
        Private authenticationHeaderValueField As AuthenticationHeader
        
        ''' <summary>
        ''' One lazily created completion callback per operation, kept so InvokeAsync does not get a
        ''' new delegate on each call.
        ''' </summary>
        Private GetContactsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Like the other callback fields below, this one stays Nothing until its matching
        ''' two-argument Async overload first runs. A proxy used only through blocking calls
        ''' therefore never creates any of these delegates.
        ''' </summary>
        Private GetContactsCompressedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Only GetContactAsync assigns this field, and only OnGetContactOperationCompleted is
        ''' bound to it. Nothing resets it, so one delegate serves every later asynchronous
        ''' GetContact call on this instance.
        ''' </summary>
        Private GetContactOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContactCompressedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteContactOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteContactsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateContactOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateContactOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContactAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContactAddressesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateContactAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateContactAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This field belongs to UpdateContactsAddress, the multi-contact operation. The
        ''' single-address UpdateContactAddress uses the field two lines above. Pointing one Async
        ''' method at the other's field would send its completions to the wrong event.
        ''' </summary>
        Private UpdateContactsAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContactImageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContactImagesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveContactImageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteContactImageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetGroupMembersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddGroupMemberOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RemoveGroupMemberOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetContactsExpirationDatesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private MergeContactsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the last per-operation callback field. A new operation needs a field like this
        ''' one, plus an event, two Async overloads and a completion handler. The event name must
        ''' fit the XxxEvent backing-field test used in its handler.
        ''' </summary>
        Private GetVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once credentials count as chosen by the caller, or the proxy started on a non-local
        ''' address. The Url setter reads it to decide whether it may turn off default credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' The endpoint is read from settings once, when the proxy is built. Proxies that already
        ''' exist change address only through their Url property.
        ''' </summary>
        Public Sub New()
            ' The base protocol constructor runs first. The base Url and UseDefaultCredentials
            ' hold their defaults until the lines below overwrite them.
            MyBase.New
            ' The endpoint comes from application settings. This assignment goes through the
            ' shadowed Url setter below, not straight to the base class.
            Me.Url = My.MySettings.Default.DALTALIN_ContactService_Torvozo_ContactService
            ' A localhost endpoint on a high port gets the current Windows credentials by default.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' Example: a settings value naming localhost on port 8080 comes here. One naming
                ' localhost with no port gets the default port 80 and takes the Else branch, and
                ' so does an IP address. The test looks only at the host text and the port.
                Me.UseDefaultCredentials = true
                ' This must stay after the assignment above. The shadowed UseDefaultCredentials
                ' setter always sets this flag to true, so the flag is reset here. That marks the
                ' credentials as the proxy's own choice, not the caller's. If these two lines are
                ' swapped, a later move to a non-local Url would leave default credentials
                ' switched on.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' For a non-local starting address the flag is set at once. Later Url changes then
                ' never alter UseDefaultCredentials; only the caller does.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Every operation method carries a header attribute that names this property. All of them
        ''' read the same stored object, whichever method is called.
        ''' </summary>
        Public Property AuthenticationHeaderValue() As AuthenticationHeader
            Get
                ' The stored reference is returned as is. No default header is built, so the value
                ' stays Nothing until a caller assigns one.
                Return Me.authenticationHeaderValueField
            End Get
            Set
                ' Nothing is validated here. Whatever is assigned, Nothing included, is what the
                ' next call reads for its header. Calls on several threads share this one field,
                ' so assigning it while another thread is sending can change the header that call
                ' picks up.
                Me.authenticationHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows, not Overrides, so the credential rule applies only when the property is reached
        ''' through a reference of this class's type. A reference typed as the base protocol class
        ''' skips it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' The getter reads straight from the base class. A base-typed reference and this
                ' class therefore always report the same address; only the setter adds behaviour.
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold: the current address is localhost on port 1024 or
                ' higher, the caller has never set credentials, and the new address is not such a
                ' local one. AndAlso stops at the first false condition. The new address is parsed
                ' only when the first two hold, and a malformed one then throws before MyBase.Url
                ' is assigned, so the old address stays. Example: going from localhost port 8080
                ' to another host turns default credentials off. Going back does not turn them on
                ' again.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, not the shadowed one. The explicit
                    ' flag therefore stays false, and credentials still count as the proxy's own
                    ' choice rather than the caller's.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The address is stored only after the credential check above, because that check
                ' must still see the previous value.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed for the same reason as Url. It lets the class remember that the caller made an
        ''' explicit choice.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' This reports only the base value. Callers cannot see whether the choice came
                ' from them or from the constructor.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The value goes straight to the base, so requests use the new setting at once.
                MyBase.UseDefaultCredentials = value
                ' Once the caller sets this, even to the same value, the Url setter no longer
                ' changes credentials on its own. The flag is never cleared again.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' OnGetContactsOperationCompleted raises this event once for each finished
        ''' GetContactsAsync call. The handler list is checked only when a call finishes, so a
        ''' handler attached after the call started still receives that call's result.
        ''' </summary>
        Public Event GetContactsCompleted As GetContactsCompletedEventHandler
        
        ''' <summary>
        ''' Each event uses its own handler delegate type, so a handler written for one operation's
        ''' arguments cannot be attached to another operation's event by mistake.
        ''' </summary>
        Public Event GetContactsCompressedCompleted As GetContactsCompressedCompletedEventHandler
        
        Public Event GetContactCompleted As GetContactCompletedEventHandler
        
        Public Event GetContactCompressedCompleted As GetContactCompressedCompletedEventHandler
        
        Public Event DeleteContactCompleted As DeleteContactCompletedEventHandler
        
        Public Event DeleteContactsCompleted As DeleteContactsCompletedEventHandler
        
        Public Event CreateContactCompleted As CreateContactCompletedEventHandler
        
        Public Event UpdateContactCompleted As UpdateContactCompletedEventHandler
        
        Public Event GetContactAddressCompleted As GetContactAddressCompletedEventHandler
        
        Public Event GetContactAddressesCompleted As GetContactAddressesCompletedEventHandler
        
        Public Event CreateContactAddressCompleted As CreateContactAddressCompletedEventHandler
        
        Public Event UpdateContactAddressCompleted As UpdateContactAddressCompletedEventHandler
        
        ''' <summary>
        ''' UpdateContactsAddressCompleted and UpdateContactAddressCompleted are separate events for
        ''' separate operations. A handler attached to one never sees the other's completions.
        ''' </summary>
        Public Event UpdateContactsAddressCompleted As UpdateContactsAddressCompletedEventHandler
        
        Public Event GetContactImageCompleted As GetContactImageCompletedEventHandler
        
        Public Event GetContactImagesCompleted As GetContactImagesCompletedEventHandler
        
        Public Event SaveContactImageCompleted As SaveContactImageCompletedEventHandler
        
        Public Event DeleteContactImageCompleted As DeleteContactImageCompletedEventHandler
        
        Public Event GetGroupMembersCompleted As GetGroupMembersCompletedEventHandler
        
        Public Event AddGroupMemberCompleted As AddGroupMemberCompletedEventHandler
        
        Public Event RemoveGroupMemberCompleted As RemoveGroupMemberCompletedEventHandler
        
        Public Event GetContactsExpirationDatesCompleted As GetContactsExpirationDatesCompletedEventHandler
        
        Public Event MergeContactsCompleted As MergeContactsCompletedEventHandler
        
        ''' <summary>
        ''' Every event in this class passes Me as the sender. One handler shared by several proxy
        ''' instances can use the sender to tell them apart.
        ''' </summary>
        Public Event GetVersionCompleted As GetVersionCompletedEventHandler
        
        ''' <summary>
        ''' The header name must equal the AuthenticationHeaderValue property name exactly. The SOAP
        ''' header is found by that name through reflection, so renaming the property without
        ''' updating every such attribute breaks every call. The header is read from the property
        ''' each time a call is made, so set it before calling.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:getContactsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContacts(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal GetContactsRequest As GetContactsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> GetContactsResponse
            ' The text "GetContacts" must match this method's own name. Invoke uses it to find the
            ' method and its SOAP attributes. On a SOAP fault or transport failure Invoke throws
            ' rather than returning.
            Dim results() As Object = Me.Invoke("GetContacts", New Object() {GetContactsRequest})
            ' With Bare parameter style the whole response body is one element, so the reply is
            ' always the first and only entry.
            Return CType(results(0),GetContactsResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. A call started this way cannot be told apart from others by
        ''' state, and CancelAsync cannot target it alone.
        ''' </summary>
        Public Overloads Sub GetContactsAsync(ByVal GetContactsRequest As GetContactsRequest)
            ' This only forwards with a Nothing state. All the work is in the two-argument
            ' overload, so a change to the asynchronous path belongs there.
            Me.GetContactsAsync(GetContactsRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetContactsAsync(ByVal GetContactsRequest As GetContactsRequest, ByVal userState As Object)
            ' The callback delegate is created on first use and then reused for every later
            ' asynchronous call of this operation.
            If (Me.GetContactsOperationCompleted Is Nothing) Then
                ' The check and the assignment are not synchronized. If two threads race here,
                ' each stores a delegate to the same method, so whichever one is kept behaves the
                ' same.
                Me.GetContactsOperationCompleted = AddressOf Me.OnGetContactsOperationCompleted
            End If
            ' InvokeAsync returns at once. Completion is posted back through the synchronization
            ' context that was current when the call started; in a Windows Forms app started on
            ' the UI thread, that is the UI thread. CancelAsync finds pending calls by userState,
            ' so a call that may need cancelling should carry its own object.
            Me.InvokeAsync("GetContacts", New Object() {GetContactsRequest}, Me.GetContactsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetContactsOperationCompleted(ByVal arg As Object)
            ' GetContactsCompletedEvent is the backing field that Visual Basic creates for the
            ' event. When no handler is attached, the result is dropped and nothing is raised.
            ' Errors and cancellation reach handlers only through the event arguments, never as
            ' exceptions here.
            If (Not (Me.GetContactsCompletedEvent) Is Nothing) Then
                ' The argument is always the InvokeCompletedEventArgs that the base protocol
                ' passes to the callback given to InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' RaiseEvent calls handlers in the order they were attached. An exception from a
                ' handler is not caught here; it reaches whatever runs the posted callback, such
                ' as a Windows Forms message loop. Handlers should check Error and Cancelled
                ' before using the results.
                RaiseEvent GetContactsCompleted(Me, New GetContactsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Same pattern as GetContacts, with its own action URI and message types. Both the action
        ''' URI and the message namespace must match what the service expects, or the server rejects
        ''' the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:getContactsCompressedIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactsCompressed(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal GetContactsCompressedRequest As GetContactsCompressedRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactsCompressedResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> GetContactsCompressedResponse
            ' The name passed to Invoke must track this method's name if it is ever renamed.
            Dim results() As Object = Me.Invoke("GetContactsCompressed", New Object() {GetContactsCompressedRequest})
            ' If results(0) is Nothing, CType returns Nothing instead of throwing, so the caller
            ' gets Nothing. The XmlElement attribute on the return type tells the serializer which
            ' element to read. Changing either the element name or the type without the other
            ' breaks reading the reply.
            Return CType(results(0),GetContactsCompressedResponse)
        End Function
        
        Public Overloads Sub GetContactsCompressedAsync(ByVal GetContactsCompressedRequest As GetContactsCompressedRequest)
            ' A call started here has no state of its own. When several such calls overlap, the
            ' completion handler cannot tell which request a reply belongs to.
            Me.GetContactsCompressedAsync(GetContactsCompressedRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' The userState is handed back unchanged in the completion event arguments so the caller
        ''' can match a reply to its request.
        ''' </summary>
        Public Overloads Sub GetContactsCompressedAsync(ByVal GetContactsCompressedRequest As GetContactsCompressedRequest, ByVal userState As Object)
            ' If another GetContactsCompressed call is already pending, this test finds the field
            ' set. It skips the assignment and reuses the existing delegate.
            If (Me.GetContactsCompressedOperationCompleted Is Nothing) Then
                Me.GetContactsCompressedOperationCompleted = AddressOf Me.OnGetContactsCompressedOperationCompleted
            End If
            ' InvokeAsync throws an ArgumentException when a non-Nothing userState equals that of
            ' a call that is still pending. Overlapping calls each need their own state object.
            Me.InvokeAsync("GetContactsCompressed", New Object() {GetContactsCompressedRequest}, Me.GetContactsCompressedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This runs once for each finished GetContactsCompressedAsync call, whether it succeeded,
        ''' failed or was cancelled. InvokeAsync's completion path always calls it.
        ''' </summary>
        Private Sub OnGetContactsCompressedOperationCompleted(ByVal arg As Object)
            ' Not binds more loosely than Is, so the test reads Not (field Is Nothing). RaiseEvent
            ' would already do nothing without handlers, but this test also skips building the
            ' arguments object.
            If (Not (Me.GetContactsCompressedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are passed through unchanged. Results is the same
                ' object array a blocking call would index at 0.
                RaiseEvent GetContactsCompressedCompleted(Me, New GetContactsCompressedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads one contact. The request object is sent as the body element itself under the
        ''' contactmsgs namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:getContactIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContact(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal GetContactRequest As GetContactRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> GetContactResponse
            ' The request is passed as the only item of the parameter array. With Bare style, the
            ' serializer writes it as the body element named by the parameter's XmlElement
            ' attribute.
            Dim results() As Object = Me.Invoke("GetContact", New Object() {GetContactRequest})
            ' The cast succeeds whenever the serializer produced the declared type. That holds as
            ' long as the return attribute and the return type describe the same element.
            Return CType(results(0),GetContactResponse)
        End Function
        
        Public Overloads Sub GetContactAsync(ByVal GetContactRequest As GetContactRequest)
            ' This forwards with Nothing as state. Under the duplicate-state rule of InvokeAsync,
            ' only non-Nothing states must differ between pending calls.
            Me.GetContactAsync(GetContactRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Several of these calls may be outstanding at once; each completion raises
        ''' GetContactCompleted separately.
        ''' </summary>
        Public Overloads Sub GetContactAsync(ByVal GetContactRequest As GetContactRequest, ByVal userState As Object)
            ' The delegate is stored per instance, so two proxy instances each build their own on
            ' first use.
            If (Me.GetContactOperationCompleted Is Nothing) Then
                Me.GetContactOperationCompleted = AddressOf Me.OnGetContactOperationCompleted
            End If
            ' The action text in the method's attribute is what the server sees in the SOAPAction
            ' header. InvokeAsync reads it by the method name given here, exactly as the blocking
            ' call does.
            Me.InvokeAsync("GetContact", New Object() {GetContactRequest}, Me.GetContactOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' When this runs, a GetContact call has ended. Whether it succeeded is known only from the
        ''' Error and Cancelled values carried in the argument.
        ''' </summary>
        Private Sub OnGetContactOperationCompleted(ByVal arg As Object)
            ' With no handler attached, a finished GetContact call leaves no trace. Its result and
            ' any error are simply discarded.
            If (Not (Me.GetContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Me is passed as the sender. A handler attached to several proxies can use it to
                ' find out which proxy finished the call.
                RaiseEvent GetContactCompleted(Me, New GetContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Compressed variant of GetContact. Only the message types and action URI differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:getContactCompressedIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactCompressed(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal GetContactCompressedRequest As GetContactCompressedRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactCompressedResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> GetContactCompressedResponse
            ' This blocks the calling thread until the reply arrives or the base class Timeout
            ' runs out. On a UI thread the window stops responding for that long, so the Async
            ' overloads suit such callers better.
            Dim results() As Object = Me.Invoke("GetContactCompressed", New Object() {GetContactCompressedRequest})
            ' Like the other operations, only the first array item is used. Results of other types
            ' would make CType throw an InvalidCastException.
            Return CType(results(0),GetContactCompressedResponse)
        End Function
        
        Public Overloads Sub GetContactCompressedAsync(ByVal GetContactCompressedRequest As GetContactCompressedRequest)
            ' Forwarding here keeps a single code path for the callback setup below.
            Me.GetContactCompressedAsync(GetContactCompressedRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetContactCompressedAsync(ByVal GetContactCompressedRequest As GetContactCompressedRequest, ByVal userState As Object)
            ' Unlike a blocking call, starting this call does not wait for the network. Only the
            ' callback setup and the start of the request happen before it returns.
            If (Me.GetContactCompressedOperationCompleted Is Nothing) Then
                Me.GetContactCompressedOperationCompleted = AddressOf Me.OnGetContactCompressedOperationCompleted
            End If
            ' The request object goes out inside a one-element array. Invoke and InvokeAsync both
            ' expect the parameters in declaration order, and this operation has exactly one.
            Me.InvokeAsync("GetContactCompressed", New Object() {GetContactCompressedRequest}, Me.GetContactCompressedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Both GetContactCompressedAsync overloads finish here, since the single-argument one
        ''' forwards to the two-argument one.
        ''' </summary>
        Private Sub OnGetContactCompressedOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactCompressedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The arguments object is built only after a handler was found. A call finishing
                ' with no handler attached costs no allocation here.
                RaiseEvent GetContactCompressedCompleted(Me, New GetContactCompressedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Deletes one contact. When run asynchronously, a failure shows up only in the Error
        ''' property of the completion event.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:deleteContactIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteContact(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal DeleteContactRequest As DeleteContactRequest) As <System.Xml.Serialization.XmlElementAttribute("DeleteContactResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> DeleteContactResponse
            ' Delete is sent like a read: one request element, one response element. Any failure,
            ' whether reported by the service or by the transport, comes back as an exception from
            ' Invoke.
            Dim results() As Object = Me.Invoke("DeleteContact", New Object() {DeleteContactRequest})
            ' The typed response is returned even when the operation had nothing to report.
            ' Callers decide what its contents mean.
            Return CType(results(0),DeleteContactResponse)
        End Function
        
        Public Overloads Sub DeleteContactAsync(ByVal DeleteContactRequest As DeleteContactRequest)
            ' Passing Nothing means the call can only be cancelled together with other calls that
            ' also have no state.
            Me.DeleteContactAsync(DeleteContactRequest, Nothing)
        End Sub
        
        Public Overloads Sub DeleteContactAsync(ByVal DeleteContactRequest As DeleteContactRequest, ByVal userState As Object)
            ' Delegate creation happens at most once in the usual case, so repeated deletes do not
            ' allocate a new callback each time.
            If (Me.DeleteContactOperationCompleted Is Nothing) Then
                Me.DeleteContactOperationCompleted = AddressOf Me.OnDeleteContactOperationCompleted
            End If
            ' If InvokeAsync throws, for example on a duplicate state, the exception reaches the
            ' caller of DeleteContactAsync directly and no completion event is raised.
            Me.InvokeAsync("DeleteContact", New Object() {DeleteContactRequest}, Me.DeleteContactOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This runs on the synchronization context captured when the delete started, so handlers
        ''' can update UI elements directly when the call came from the UI thread.
        ''' </summary>
        Private Sub OnDeleteContactOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A cancelled delete still raises this event, with Cancelled set. Handlers should
                ' not treat every raise as success.
                RaiseEvent DeleteContactCompleted(Me, New DeleteContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Deletes several contacts in one request. What happens when only some of them fail
        ''' depends on the response, not on this proxy.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:deleteContactsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteContacts(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal DeleteContactsRequest As DeleteContactsRequest) As <System.Xml.Serialization.XmlElementAttribute("DeleteContactsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> DeleteContactsResponse
            ' The whole set of contacts travels in a single request object. The proxy sends one
            ' message no matter how many contacts it names.
            Dim results() As Object = Me.Invoke("DeleteContacts", New Object() {DeleteContactsRequest})
            ' Any per-contact results are inside the returned response object; this method passes
            ' it back without looking at it.
            Return CType(results(0),DeleteContactsResponse)
        End Function
        
        Public Overloads Sub DeleteContactsAsync(ByVal DeleteContactsRequest As DeleteContactsRequest)
            ' This forwards to the overload that takes a state object.
            Me.DeleteContactsAsync(DeleteContactsRequest, Nothing)
        End Sub
        
        Public Overloads Sub DeleteContactsAsync(ByVal DeleteContactsRequest As DeleteContactsRequest, ByVal userState As Object)
            ' The field is set before InvokeAsync runs, so the callback exists by the time any
            ' completion can be posted.
            If (Me.DeleteContactsOperationCompleted Is Nothing) Then
                Me.DeleteContactsOperationCompleted = AddressOf Me.OnDeleteContactsOperationCompleted
            End If
            ' This shares the pending-call bookkeeping of the base class with every other
            ' asynchronous operation on this instance. A state object in use by a pending call of
            ' any operation cannot be reused here until that call ends.
            Me.InvokeAsync("DeleteContacts", New Object() {DeleteContactsRequest}, Me.DeleteContactsOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteContactsOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteContactsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' DeleteContactsCompletedEventArgs receives the raw results array. The response
                ' sits at index 0, as in the blocking method.
                RaiseEvent DeleteContactsCompleted(Me, New DeleteContactsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Creates a contact. If the blocking call throws after the request was sent, the contact
        ''' may still exist on the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:createContactIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreateContact(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal CreateContactRequest As CreateContactRequest) As <System.Xml.Serialization.XmlElementAttribute("CreateContactResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> CreateContactResponse
            ' Creating sends the request once. Invoke makes no retry, so if it throws, any retry
            ' is up to the caller.
            Dim results() As Object = Me.Invoke("CreateContact", New Object() {CreateContactRequest})
            ' The response typically carries what the server assigned to the new contact. The
            ' proxy itself adds nothing to it.
            Return CType(results(0),CreateContactResponse)
        End Function
        
        Public Overloads Sub CreateContactAsync(ByVal CreateContactRequest As CreateContactRequest)
            ' This forwards with Nothing, like the other single-argument overloads.
            Me.CreateContactAsync(CreateContactRequest, Nothing)
        End Sub
        
        Public Overloads Sub CreateContactAsync(ByVal CreateContactRequest As CreateContactRequest, ByVal userState As Object)
            If (Me.CreateContactOperationCompleted Is Nothing) Then
                Me.CreateContactOperationCompleted = AddressOf Me.OnCreateContactOperationCompleted
            End If
            ' The request object passed here is the same reference that is later serialized. It is
            ' safest not to change it until the completion event fires.
            Me.InvokeAsync("CreateContact", New Object() {CreateContactRequest}, Me.CreateContactOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateContactOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion carries the caller's state back unchanged, which lets several
                ' pending creates be matched to their requests.
                RaiseEvent CreateContactCompleted(Me, New CreateContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Updates a contact. The header property must already hold valid authentication data.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:updateContactIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateContact(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal UpdateContactRequest As UpdateContactRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateContactResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> UpdateContactResponse
            ' This is the blocking update. Since the header attribute names
            ' AuthenticationHeaderValue, the header is taken from that property for this call as
            ' for every other.
            Dim results() As Object = Me.Invoke("UpdateContact", New Object() {UpdateContactRequest})
            ' The result is returned without any check. A Nothing response reaches the caller as
            ' Nothing.
            Return CType(results(0),UpdateContactResponse)
        End Function
        
        Public Overloads Sub UpdateContactAsync(ByVal UpdateContactRequest As UpdateContactRequest)
            ' This forwards to the two-argument overload.
            Me.UpdateContactAsync(UpdateContactRequest, Nothing)
        End Sub
        
        Public Overloads Sub UpdateContactAsync(ByVal UpdateContactRequest As UpdateContactRequest, ByVal userState As Object)
            If (Me.UpdateContactOperationCompleted Is Nothing) Then
                Me.UpdateContactOperationCompleted = AddressOf Me.OnUpdateContactOperationCompleted
            End If
            ' This returns before the update reaches the server. Code that depends on the update
            ' must run in the UpdateContactCompleted handler.
            Me.InvokeAsync("UpdateContact", New Object() {UpdateContactRequest}, Me.UpdateContactOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateContactOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handler exceptions are not caught here and propagate into the synchronization
                ' context that ran the callback.
                RaiseEvent UpdateContactCompleted(Me, New UpdateContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads a single contact address.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:getContactAddressIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactAddress(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal GetContactAddressRequest As GetContactAddressRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactAddressResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> GetContactAddressResponse
            ' The operation name passed to Invoke differs from GetContactAddresses by one letter.
            ' Each must match its own method's name exactly, or Invoke finds the wrong method or
            ' none.
            Dim results() As Object = Me.Invoke("GetContactAddress", New Object() {GetContactAddressRequest})
            ' The single response element is cast to the address response type; CType passes
            ' Nothing through.
            Return CType(results(0),GetContactAddressResponse)
        End Function
        
        Public Overloads Sub GetContactAddressAsync(ByVal GetContactAddressRequest As GetContactAddressRequest)
            ' A call started here returns Nothing as UserState in its completion arguments.
            Me.GetContactAddressAsync(GetContactAddressRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetContactAddressAsync(ByVal GetContactAddressRequest As GetContactAddressRequest, ByVal userState As Object)
            If (Me.GetContactAddressOperationCompleted Is Nothing) Then
                Me.GetContactAddressOperationCompleted = AddressOf Me.OnGetContactAddressOperationCompleted
            End If
            ' This uses the GetContactAddress callback field, not the one for GetContactAddresses.
            ' Each operation keeps its own delegate and event.
            Me.InvokeAsync("GetContactAddress", New Object() {GetContactAddressRequest}, Me.GetContactAddressOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetContactAddressOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Each handler gets a new arguments object built for this one completion.
                RaiseEvent GetContactAddressCompleted(Me, New GetContactAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads all addresses of a contact in one response object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:getContactAddressesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactAddresses(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal GetContactAddressesRequest As GetContactAddressesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactAddressesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> GetContactAddressesResponse
            ' This is the plural read. Its request and response types differ from those of
            ' GetContactAddress, and so does its action text in the attribute.
            Dim results() As Object = Me.Invoke("GetContactAddresses", New Object() {GetContactAddressesRequest})
            ' The response object holds the whole result. Any list inside it is part of that one
            ' element.
            Return CType(results(0),GetContactAddressesResponse)
        End Function
        
        Public Overloads Sub GetContactAddressesAsync(ByVal GetContactAddressesRequest As GetContactAddressesRequest)
            ' This forwards with Nothing.
            Me.GetContactAddressesAsync(GetContactAddressesRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetContactAddressesAsync(ByVal GetContactAddressesRequest As GetContactAddressesRequest, ByVal userState As Object)
            If (Me.GetContactAddressesOperationCompleted Is Nothing) Then
                Me.GetContactAddressesOperationCompleted = AddressOf Me.OnGetContactAddressesOperationCompleted
            End If
            ' As with all operations, the completion is posted back rather than run on the thread
            ' that received the reply.
            Me.InvokeAsync("GetContactAddresses", New Object() {GetContactAddressesRequest}, Me.GetContactAddressesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetContactAddressesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactAddressesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied in the same order as every
                ' other handler in this class, matching the constructor order of the completion
                ' arguments.
                RaiseEvent GetContactAddressesCompleted(Me, New GetContactAddressesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Creates an address for a contact.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:createContactAddressIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreateContactAddress(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal CreateContactAddressRequest As CreateContactAddressRequest) As <System.Xml.Serialization.XmlElementAttribute("CreateContactAddressResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> CreateContactAddressResponse
            ' The create request is sent as one body element. What the server does with a
            ' duplicate address is decided by the service.
            Dim results() As Object = Me.Invoke("CreateContactAddress", New Object() {CreateContactAddressRequest})
            ' The response is returned unchanged for the caller to read.
            Return CType(results(0),CreateContactAddressResponse)
        End Function
        
        Public Overloads Sub CreateContactAddressAsync(ByVal CreateContactAddressRequest As CreateContactAddressRequest)
            ' This forwards with Nothing.
            Me.CreateContactAddressAsync(CreateContactAddressRequest, Nothing)
        End Sub
        
        Public Overloads Sub CreateContactAddressAsync(ByVal CreateContactAddressRequest As CreateContactAddressRequest, ByVal userState As Object)
            If (Me.CreateContactAddressOperationCompleted Is Nothing) Then
                Me.CreateContactAddressOperationCompleted = AddressOf Me.OnCreateContactAddressOperationCompleted
            End If
            ' Two creates started with the same non-Nothing state while the first is pending make
            ' InvokeAsync throw on the second.
            Me.InvokeAsync("CreateContactAddress", New Object() {CreateContactAddressRequest}, Me.CreateContactAddressOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateContactAddressOperationCompleted(ByVal arg As Object)
            If (Not (Me.CreateContactAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event is raised only for a finished create; starting one raises nothing.
                RaiseEvent CreateContactAddressCompleted(Me, New CreateContactAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Updates one contact address.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:updateContactAddressIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateContactAddress(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal UpdateContactAddressRequest As UpdateContactAddressRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateContactAddressResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> UpdateContactAddressResponse
            ' This blocking update uses the single-address messages. UpdateContactsAddress below
            ' is a separate operation with its own action.
            Dim results() As Object = Me.Invoke("UpdateContactAddress", New Object() {UpdateContactAddressRequest})
            ' The cast assumes one result, which the Bare parameter style guarantees for every
            ' operation here.
            Return CType(results(0),UpdateContactAddressResponse)
        End Function
        
        Public Overloads Sub UpdateContactAddressAsync(ByVal UpdateContactAddressRequest As UpdateContactAddressRequest)
            ' This forwards with Nothing.
            Me.UpdateContactAddressAsync(UpdateContactAddressRequest, Nothing)
        End Sub
        
        Public Overloads Sub UpdateContactAddressAsync(ByVal UpdateContactAddressRequest As UpdateContactAddressRequest, ByVal userState As Object)
            If (Me.UpdateContactAddressOperationCompleted Is Nothing) Then
                Me.UpdateContactAddressOperationCompleted = AddressOf Me.OnUpdateContactAddressOperationCompleted
            End If
            ' The operation name string must match UpdateContactAddress exactly, not
            ' UpdateContactsAddress.
            Me.InvokeAsync("UpdateContactAddress", New Object() {UpdateContactAddressRequest}, Me.UpdateContactAddressOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateContactAddressOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateContactAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Only UpdateContactAddressCompleted handlers are called;
                ' UpdateContactsAddressCompleted handlers are not.
                RaiseEvent UpdateContactAddressCompleted(Me, New UpdateContactAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Updates an address across several contacts in one request. This is a different operation
        ''' from UpdateContactAddress, with its own action and messages.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:updateContactsAddressIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateContactsAddress(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal UpdateContactsAddressRequest As UpdateContactsAddressRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateContactsAddressResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> UpdateContactsAddressResponse
            ' The operation name here has the plural Contacts. It must stay paired with this
            ' method, since Invoke uses it to find the method's action and message types.
            Dim results() As Object = Me.Invoke("UpdateContactsAddress", New Object() {UpdateContactsAddressRequest})
            ' The response object is returned whole, with any per-contact detail inside it.
            Return CType(results(0),UpdateContactsAddressResponse)
        End Function
        
        Public Overloads Sub UpdateContactsAddressAsync(ByVal UpdateContactsAddressRequest As UpdateContactsAddressRequest)
            ' This forwards with Nothing.
            Me.UpdateContactsAddressAsync(UpdateContactsAddressRequest, Nothing)
        End Sub
        
        Public Overloads Sub UpdateContactsAddressAsync(ByVal UpdateContactsAddressRequest As UpdateContactsAddressRequest, ByVal userState As Object)
            If (Me.UpdateContactsAddressOperationCompleted Is Nothing) Then
                Me.UpdateContactsAddressOperationCompleted = AddressOf Me.OnUpdateContactsAddressOperationCompleted
            End If
            ' The delegate passed here is bound to OnUpdateContactsAddressOperationCompleted, so
            ' completions of this operation raise only its own event.
            Me.InvokeAsync("UpdateContactsAddress", New Object() {UpdateContactsAddressRequest}, Me.UpdateContactsAddressOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdateContactsAddressOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdateContactsAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler attached to this event sees only multi-contact address updates.
                RaiseEvent UpdateContactsAddressCompleted(Me, New UpdateContactsAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads one contact image. The whole image arrives inside the SOAP response body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:getContactImageIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactImage(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal GetContactImageRequest As GetContactImageRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactImageResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> GetContactImageResponse
            ' The response, image included, is read and deserialized completely before Invoke
            ' returns. Memory use grows with the size of the image.
            Dim results() As Object = Me.Invoke("GetContactImage", New Object() {GetContactImageRequest})
            ' The typed response is returned; reading the image data from it is left to the
            ' caller.
            Return CType(results(0),GetContactImageResponse)
        End Function
        
        Public Overloads Sub GetContactImageAsync(ByVal GetContactImageRequest As GetContactImageRequest)
            ' This forwards with Nothing.
            Me.GetContactImageAsync(GetContactImageRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetContactImageAsync(ByVal GetContactImageRequest As GetContactImageRequest, ByVal userState As Object)
            If (Me.GetContactImageOperationCompleted Is Nothing) Then
                Me.GetContactImageOperationCompleted = AddressOf Me.OnGetContactImageOperationCompleted
            End If
            ' Large responses take longer, but this call still returns at once. Only the
            ' completion waits for the whole image.
            Me.InvokeAsync("GetContactImage", New Object() {GetContactImageRequest}, Me.GetContactImageOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetContactImageOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactImageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The image reaches handlers inside Results; nothing is read or decoded here.
                RaiseEvent GetContactImageCompleted(Me, New GetContactImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads several contact images in one response, which can make the message large.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:getContactImagesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactImages(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal GetContactImagesRequest As GetContactImagesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactImagesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> GetContactImagesResponse
            ' Several images share one response message, so this call may take longer and hit the
            ' base Timeout sooner than the single-image read.
            Dim results() As Object = Me.Invoke("GetContactImages", New Object() {GetContactImagesRequest})
            ' The one response element holds all images; its size is not checked here.
            Return CType(results(0),GetContactImagesResponse)
        End Function
        
        Public Overloads Sub GetContactImagesAsync(ByVal GetContactImagesRequest As GetContactImagesRequest)
            ' This forwards with Nothing.
            Me.GetContactImagesAsync(GetContactImagesRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetContactImagesAsync(ByVal GetContactImagesRequest As GetContactImagesRequest, ByVal userState As Object)
            If (Me.GetContactImagesOperationCompleted Is Nothing) Then
                Me.GetContactImagesOperationCompleted = AddressOf Me.OnGetContactImagesOperationCompleted
            End If
            ' This is the asynchronous path for the plural image read. The blocking thread is not
            ' held while the large response downloads.
            Me.InvokeAsync("GetContactImages", New Object() {GetContactImagesRequest}, Me.GetContactImagesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetContactImagesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactImagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The arguments object keeps a reference to the results array, so the images stay
                ' in memory as long as a handler holds the arguments.
                RaiseEvent GetContactImagesCompleted(Me, New GetContactImagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Saves a contact image. The image travels inside the request body.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:saveContactImageIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SaveContactImage(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal SaveContactImageRequest As SaveContactImageRequest) As <System.Xml.Serialization.XmlElementAttribute("SaveContactImageResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> SaveContactImageResponse
            ' The image is serialized into the request body before sending; the request object
            ' must already hold the image data.
            Dim results() As Object = Me.Invoke("SaveContactImage", New Object() {SaveContactImageRequest})
            ' Success is reported by the response object; a failure thrown by Invoke means no
            ' response was read.
            Return CType(results(0),SaveContactImageResponse)
        End Function
        
        Public Overloads Sub SaveContactImageAsync(ByVal SaveContactImageRequest As SaveContactImageRequest)
            ' This forwards with Nothing.
            Me.SaveContactImageAsync(SaveContactImageRequest, Nothing)
        End Sub
        
        Public Overloads Sub SaveContactImageAsync(ByVal SaveContactImageRequest As SaveContactImageRequest, ByVal userState As Object)
            If (Me.SaveContactImageOperationCompleted Is Nothing) Then
                Me.SaveContactImageOperationCompleted = AddressOf Me.OnSaveContactImageOperationCompleted
            End If
            ' The request object should not be changed while the save is pending, since its
            ' contents are what get sent.
            Me.InvokeAsync("SaveContactImage", New Object() {SaveContactImageRequest}, Me.SaveContactImageOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveContactImageOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveContactImageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers learn the save's outcome only from these arguments; this method draws
                ' no conclusion from them.
                RaiseEvent SaveContactImageCompleted(Me, New SaveContactImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Deletes a contact image.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:deleteContactImageIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteContactImage(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal DeleteContactImageRequest As DeleteContactImageRequest) As <System.Xml.Serialization.XmlElementAttribute("DeleteContactImageResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> DeleteContactImageResponse
            ' Like every operation, this sends the request element under the same message
            ' namespace given in the parameter attribute.
            Dim results() As Object = Me.Invoke("DeleteContactImage", New Object() {DeleteContactImageRequest})
            ' The response is returned as is.
            Return CType(results(0),DeleteContactImageResponse)
        End Function
        
        Public Overloads Sub DeleteContactImageAsync(ByVal DeleteContactImageRequest As DeleteContactImageRequest)
            ' This forwards with Nothing.
            Me.DeleteContactImageAsync(DeleteContactImageRequest, Nothing)
        End Sub
        
        Public Overloads Sub DeleteContactImageAsync(ByVal DeleteContactImageRequest As DeleteContactImageRequest, ByVal userState As Object)
            If (Me.DeleteContactImageOperationCompleted Is Nothing) Then
                Me.DeleteContactImageOperationCompleted = AddressOf Me.OnDeleteContactImageOperationCompleted
            End If
            ' The callback is stored once and reused for every asynchronous image deletion on this
            ' instance.
            Me.InvokeAsync("DeleteContactImage", New Object() {DeleteContactImageRequest}, Me.DeleteContactImageOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteContactImageOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteContactImageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled and Error are forwarded unchanged, so a cancelled deletion is visible
                ' to handlers.
                RaiseEvent DeleteContactImageCompleted(Me, New DeleteContactImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Lists the members of a group.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:getGroupMembersIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetGroupMembers(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal GetGroupMembersRequest As GetGroupMembersRequest) As <System.Xml.Serialization.XmlElementAttribute("GetGroupMembersResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> GetGroupMembersResponse
            ' The request names the group. The response carries the members in one element, read
            ' in a single blocking exchange.
            Dim results() As Object = Me.Invoke("GetGroupMembers", New Object() {GetGroupMembersRequest})
            ' The cast returns the typed member list response, or Nothing if the result item is
            ' Nothing.
            Return CType(results(0),GetGroupMembersResponse)
        End Function
        
        Public Overloads Sub GetGroupMembersAsync(ByVal GetGroupMembersRequest As GetGroupMembersRequest)
            ' This forwards with Nothing.
            Me.GetGroupMembersAsync(GetGroupMembersRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetGroupMembersAsync(ByVal GetGroupMembersRequest As GetGroupMembersRequest, ByVal userState As Object)
            If (Me.GetGroupMembersOperationCompleted Is Nothing) Then
                Me.GetGroupMembersOperationCompleted = AddressOf Me.OnGetGroupMembersOperationCompleted
            End If
            ' Each membership read started here is tracked separately by the base class, keyed by
            ' its state object.
            Me.InvokeAsync("GetGroupMembers", New Object() {GetGroupMembersRequest}, Me.GetGroupMembersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetGroupMembersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetGroupMembersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The member data reaches handlers inside Results, unchanged.
                RaiseEvent GetGroupMembersCompleted(Me, New GetGroupMembersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Adds a contact to a group.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:addGroupMemberIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AddGroupMember(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal AddGroupMemberRequest As AddGroupMemberRequest) As <System.Xml.Serialization.XmlElementAttribute("AddGroupMemberResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> AddGroupMemberResponse
            ' Adding a member is one request and one response. Invoke makes no retry if it throws.
            Dim results() As Object = Me.Invoke("AddGroupMember", New Object() {AddGroupMemberRequest})
            ' The response is returned without inspection.
            Return CType(results(0),AddGroupMemberResponse)
        End Function
        
        Public Overloads Sub AddGroupMemberAsync(ByVal AddGroupMemberRequest As AddGroupMemberRequest)
            ' This forwards with Nothing.
            Me.AddGroupMemberAsync(AddGroupMemberRequest, Nothing)
        End Sub
        
        Public Overloads Sub AddGroupMemberAsync(ByVal AddGroupMemberRequest As AddGroupMemberRequest, ByVal userState As Object)
            If (Me.AddGroupMemberOperationCompleted Is Nothing) Then
                Me.AddGroupMemberOperationCompleted = AddressOf Me.OnAddGroupMemberOperationCompleted
            End If
            ' The state object passed here comes back in AddGroupMemberCompleted, which allows
            ' matching when several adds run at once.
            Me.InvokeAsync("AddGroupMember", New Object() {AddGroupMemberRequest}, Me.AddGroupMemberOperationCompleted, userState)
        End Sub
        
        Private Sub OnAddGroupMemberOperationCompleted(ByVal arg As Object)
            If (Not (Me.AddGroupMemberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event fires once for each add that finishes, whatever the outcome.
                RaiseEvent AddGroupMemberCompleted(Me, New AddGroupMemberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Removes a contact from a group.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:removeGroupMemberIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RemoveGroupMember(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal RemoveGroupMemberRequest As RemoveGroupMemberRequest) As <System.Xml.Serialization.XmlElementAttribute("RemoveGroupMemberResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> RemoveGroupMemberResponse
            ' This is the inverse of AddGroupMember, with its own action and message types.
            Dim results() As Object = Me.Invoke("RemoveGroupMember", New Object() {RemoveGroupMemberRequest})
            ' The response is returned as is.
            Return CType(results(0),RemoveGroupMemberResponse)
        End Function
        
        Public Overloads Sub RemoveGroupMemberAsync(ByVal RemoveGroupMemberRequest As RemoveGroupMemberRequest)
            ' This forwards with Nothing.
            Me.RemoveGroupMemberAsync(RemoveGroupMemberRequest, Nothing)
        End Sub
        
        Public Overloads Sub RemoveGroupMemberAsync(ByVal RemoveGroupMemberRequest As RemoveGroupMemberRequest, ByVal userState As Object)
            If (Me.RemoveGroupMemberOperationCompleted Is Nothing) Then
                Me.RemoveGroupMemberOperationCompleted = AddressOf Me.OnRemoveGroupMemberOperationCompleted
            End If
            ' If this call is cancelled through CancelAsync with the same state,
            ' RemoveGroupMemberCompleted still fires with Cancelled set.
            Me.InvokeAsync("RemoveGroupMember", New Object() {RemoveGroupMemberRequest}, Me.RemoveGroupMemberOperationCompleted, userState)
        End Sub
        
        Private Sub OnRemoveGroupMemberOperationCompleted(ByVal arg As Object)
            If (Not (Me.RemoveGroupMemberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the same sender and state as those of every other operation.
                RaiseEvent RemoveGroupMemberCompleted(Me, New RemoveGroupMemberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads expiration dates for contacts.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:getContactsExpirationDatesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactsExpirationDates(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal GetContactsExpirationDatesRequest As GetContactsExpirationDatesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactsExpirationDatesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> GetContactsExpirationDatesResponse
            ' This blocking read sends one request element and gets back one response element with
            ' the dates; no date handling happens here.
            Dim results() As Object = Me.Invoke("GetContactsExpirationDates", New Object() {GetContactsExpirationDatesRequest})
            ' The typed response is returned; turning its contents into dates is left to the
            ' serializer and the caller.
            Return CType(results(0),GetContactsExpirationDatesResponse)
        End Function
        
        Public Overloads Sub GetContactsExpirationDatesAsync(ByVal GetContactsExpirationDatesRequest As GetContactsExpirationDatesRequest)
            ' This forwards with Nothing.
            Me.GetContactsExpirationDatesAsync(GetContactsExpirationDatesRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetContactsExpirationDatesAsync(ByVal GetContactsExpirationDatesRequest As GetContactsExpirationDatesRequest, ByVal userState As Object)
            If (Me.GetContactsExpirationDatesOperationCompleted Is Nothing) Then
                Me.GetContactsExpirationDatesOperationCompleted = AddressOf Me.OnGetContactsExpirationDatesOperationCompleted
            End If
            ' This uses the same lazy callback and state rules as every other operation in this
            ' class.
            Me.InvokeAsync("GetContactsExpirationDates", New Object() {GetContactsExpirationDatesRequest}, Me.GetContactsExpirationDatesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetContactsExpirationDatesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContactsExpirationDatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed on as received from the base class.
                RaiseEvent GetContactsExpirationDatesCompleted(Me, New GetContactsExpirationDatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Merges contacts in one server operation. This proxy performs no merge logic of its own.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:mergeContactsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function MergeContacts(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal MergeContactsRequest As MergeContactsRequest) As <System.Xml.Serialization.XmlElementAttribute("MergeContactsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> MergeContactsResponse
            ' The merge happens entirely in one server call. If Invoke throws, the proxy cannot
            ' tell whether the server completed the merge.
            Dim results() As Object = Me.Invoke("MergeContacts", New Object() {MergeContactsRequest})
            ' The response is returned unchanged.
            Return CType(results(0),MergeContactsResponse)
        End Function
        
        Public Overloads Sub MergeContactsAsync(ByVal MergeContactsRequest As MergeContactsRequest)
            ' This forwards with Nothing.
            Me.MergeContactsAsync(MergeContactsRequest, Nothing)
        End Sub
        
        Public Overloads Sub MergeContactsAsync(ByVal MergeContactsRequest As MergeContactsRequest, ByVal userState As Object)
            If (Me.MergeContactsOperationCompleted Is Nothing) Then
                Me.MergeContactsOperationCompleted = AddressOf Me.OnMergeContactsOperationCompleted
            End If
            ' The merge request goes out once; the completion event is the only signal that it
            ' finished.
            Me.InvokeAsync("MergeContacts", New Object() {MergeContactsRequest}, Me.MergeContactsOperationCompleted, userState)
        End Sub
        
        Private Sub OnMergeContactsOperationCompleted(ByVal arg As Object)
            If (Not (Me.MergeContactsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers should check Error before relying on the merge result carried in
                ' Results.
                RaiseEvent MergeContactsCompleted(Me, New MergeContactsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Reads the service version. It still sends the authentication header like every other
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/contactws:getVersionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetVersion(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> ByVal GetVersionRequest As GetVersionRequest) As <System.Xml.Serialization.XmlElementAttribute("GetVersionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/contactmsgs")> GetVersionResponse
            ' As with every operation, a SOAP fault from the server surfaces here as an exception.
            Dim results() As Object = Me.Invoke("GetVersion", New Object() {GetVersionRequest})
            ' The version response is cast and returned like any other; Nothing passes through
            ' unchanged.
            Return CType(results(0),GetVersionResponse)
        End Function
        
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest)
            ' This forwards with Nothing.
            Me.GetVersionAsync(GetVersionRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest, ByVal userState As Object)
            If (Me.GetVersionOperationCompleted Is Nothing) Then
                Me.GetVersionOperationCompleted = AddressOf Me.OnGetVersionOperationCompleted
            End If
            ' Because this operation also sends the header, a version check made before
            ' AuthenticationHeaderValue is assigned goes out without a header value.
            Me.InvokeAsync("GetVersion", New Object() {GetVersionRequest}, Me.GetVersionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetVersionCompleted only if a handler is attached. Results, Error and Cancelled
        ''' are passed through unchanged.
        ''' </summary>
        Private Sub OnGetVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This is the same raise pattern as every other operation: the sender is Me and
                ' the four values are forwarded.
                RaiseEvent GetVersionCompleted(Me, New GetVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Cancels the pending asynchronous call started with this same userState object. The
        ''' cancelled call's completion event still fires, with Cancelled set.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' This forwards unchanged. Reaching it through a base-typed reference calls the same
            ' base method, so Shadows changes nothing in behaviour here.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' The decision rests only on the parsed Uri: the host text must equal localhost, ignoring
        ''' case, and the port must be 1024 or more.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing and String.Empty return false here before any parsing. Other text goes to
            ' the Uri constructor below.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' The early return keeps the constructor and the Url setter from parsing a Nothing
                ' address.
                Return false
            End If
            ' System.Uri throws UriFormatException for relative or malformed text. The Url setter
            ' and the constructor pass that exception on to their callers.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Only this branch counts an address as local. The Url setter and the constructor
                ' depend on this single definition.
                Return true
            End If
            ' Any other host, or a port below 1024, counts as not local, so default credentials
            ' are not applied automatically.
            Return false
        End Function
    End Class
    
End Namespace
