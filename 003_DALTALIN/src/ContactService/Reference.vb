Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ContactService
    
    ''' <summary>
    ''' The binding name and namespace must match the service description, and every SOAP action on
    ''' the operations below starts with that same namespace. XmlInclude registers PagingRequest
    ''' with the serializer, so it is recognised where a member is declared with a broader type. One
    ''' instance holds the URL, credentials and authentication header used by all of its operations.
    ''' DebuggerStepThrough makes the debugger step over the members of this class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Torvozo.ContactService.v16", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactws"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PagingRequest))>  _
    Public Class TorvozoContactServicev16
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for the header sent with each operation; Nothing until a caller assigns
        ''' it.
        ''' </summary>
        Private authenticationHeaderValueField As AuthenticationHeader
        
        ''' <summary>
        ''' Each of these delegates is created on the first asynchronous call of its operation and
        ''' reused after that; until then it is Nothing. Each one always points at the matching
        ''' On...OperationCompleted method of this instance.
        ''' </summary>
        Private GetContactsPagedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Set by the two-argument GetContactsCompressedPagedAsync and passed to InvokeAsync; the
        ''' handler it points at raises GetContactsCompressedPagedCompleted.
        ''' </summary>
        Private GetContactsCompressedPagedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetContactsAsync stores the delegate here on first use, and the base class calls it back
        ''' so that GetContactsCompleted can be raised.
        ''' </summary>
        Private GetContactsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for GetContactsCompressedAsync; its target forwards the outcome to
        ''' GetContactsCompressedCompleted.
        ''' </summary>
        Private GetContactsCompressedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Cached callback for the single-contact GetContactAsync, leading to GetContactCompleted;
        ''' it is separate from the plural GetContacts field above.
        ''' </summary>
        Private GetContactOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used only by GetContactCompressedAsync; through it the outcome reaches
        ''' GetContactCompressedCompleted.
        ''' </summary>
        Private GetContactCompressedOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback cache for DeleteContactAsync, which routes completion to
        ''' DeleteContactCompleted.
        ''' </summary>
        Private DeleteContactOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback cache for DeleteContactGroupAsync; completion surfaces as
        ''' DeleteContactGroupCompleted.
        ''' </summary>
        Private DeleteContactGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Callback cache for DeleteContactsAsync; completion surfaces as DeleteContactsCompleted.
        ''' </summary>
        Private DeleteContactsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Held for CreateContactAsync so that later calls reuse one delegate instead of building
        ''' another; it leads to CreateContactCompleted.
        ''' </summary>
        Private CreateContactOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Held for UpdateContactAsync; completion leads to UpdateContactCompleted.
        ''' </summary>
        Private UpdateContactOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetContactAddressAsync fills this on first use; the outcome arrives as
        ''' GetContactAddressCompleted.
        ''' </summary>
        Private GetContactAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' GetContactAddressesAsync fills this on first use; the outcome arrives as
        ''' GetContactAddressesCompleted.
        ''' </summary>
        Private GetContactAddressesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' CreateContactAddressAsync fills this; completion is raised as
        ''' CreateContactAddressCompleted.
        ''' </summary>
        Private CreateContactAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' UpdateContactAddressAsync fills this; completion is raised as
        ''' UpdateContactAddressCompleted.
        ''' </summary>
        Private UpdateContactAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Belongs to UpdateContactsAddressAsync, the plural-Contacts operation. The singular
        ''' UpdateContactAddressAsync uses the field above instead.
        ''' </summary>
        Private UpdateContactsAddressOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created by GetContactImageAsync; completion goes out as GetContactImageCompleted.
        ''' </summary>
        Private GetContactImageOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created by GetContactImagesAsync; completion goes out as GetContactImagesCompleted.
        ''' </summary>
        Private GetContactImagesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created by SaveContactImageAsync; completion goes out as SaveContactImageCompleted.
        ''' </summary>
        Private SaveContactImageOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Created by DeleteContactImageAsync; completion goes out as DeleteContactImageCompleted.
        ''' </summary>
        Private DeleteContactImageOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate cache for GetGroupMembersAsync, which feeds GetGroupMembersCompleted.
        ''' </summary>
        Private GetGroupMembersOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate cache for AddGroupMemberAsync, which feeds AddGroupMemberCompleted.
        ''' </summary>
        Private AddGroupMemberOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate cache for RemoveGroupMemberAsync, which feeds RemoveGroupMemberCompleted.
        ''' </summary>
        Private RemoveGroupMemberOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate cache for SaveContactGroupAsync, which feeds SaveContactGroupCompleted.
        ''' </summary>
        Private SaveContactGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate cache for the single-group GetContactGroupAsync, which feeds
        ''' GetContactGroupCompleted.
        ''' </summary>
        Private GetContactGroupOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Delegate cache for the plural GetContactGroupsAsync, which feeds
        ''' GetContactGroupsCompleted.
        ''' </summary>
        Private GetContactGroupsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used by GetContactGroupOwnerIdByGroupIdAsync; completion arrives as
        ''' GetContactGroupOwnerIdByGroupIdCompleted.
        ''' </summary>
        Private GetContactGroupOwnerIdByGroupIdOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used by GetContactGroupIdsByGroupOwnerIdAsync, whose completed event carries a String
        ''' array rather than a response object.
        ''' </summary>
        Private GetContactGroupIdsByGroupOwnerIdOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used by GetContactsExpirationDatesAsync; completion arrives as
        ''' GetContactsExpirationDatesCompleted.
        ''' </summary>
        Private GetContactsExpirationDatesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used by GetContactTypesAsync, whose completed event carries a ContactType array.
        ''' </summary>
        Private GetContactTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used by GetContactTypeAsync; completion arrives as GetContactTypeCompleted with a
        ''' response object.
        ''' </summary>
        Private GetContactTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used by GetContactGroupTypesAsync, whose completed event carries a ContactGroupType
        ''' array.
        ''' </summary>
        Private GetContactGroupTypesOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used by GetContactGroupTypeAsync; completion arrives as GetContactGroupTypeCompleted.
        ''' </summary>
        Private GetContactGroupTypeOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Used by GetVersionAsync; completion arrives as GetVersionCompleted.
        ''' </summary>
        Private GetVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the credential choice is fixed. That happens either when a caller assigns the
        ''' shadowed UseDefaultCredentials, or in the constructor for a non-local starting URL. It
        ''' is False only while default credentials were switched on by the local-URL rule. That is
        ''' the only state in which assigning Url may switch them off again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The base constructor runs first and leaves the base Url without an address. When the
            ' next statement assigns the configured URL, the setter's first test therefore reports
            ' the previous URL as not local, and UseDefaultCredentials is left alone on that first
            ' assignment.
            MyBase.New
            ' The URL comes from application settings and is assigned through the shadowed Url
            ' property, so the credential rule in its setter runs. The explicit flag is still
            ' False at this point.
            Me.Url = My.MySettings.Default.DALTALIN_ContactService_Torvozo_ContactService
            ' A service on localhost with a port of 1024 or above gets the current process's
            ' default credentials. Remote URLs start without them.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The shadowed UseDefaultCredentials setter on the line above has just marked the
                ' credential choice as explicit, so the flag is reset here, after it. If the two
                ' lines were swapped, the flag would stay True. A later switch to a remote Url
                ' would then keep sending the process's default credentials.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A remote starting URL counts as a choice already made. Later Url changes never
                ' touch UseDefaultCredentials on this instance, which keeps the base default
                ' unless a caller sets it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Every operation's SoapHeader attribute names this member by the string
        ''' AuthenticationHeaderValue. Renaming the property without changing all those strings
        ''' breaks the header on every call. One value serves every operation on the instance, so
        ''' assign it before the first call.
        ''' </summary>
        Public Shadows Property AuthenticationHeaderValue() As AuthenticationHeader
            Get
                ' Nothing else in this class reads the backing field. The header reaches outgoing
                ' messages only through this getter, which the base class finds by the property
                ' name given in each SoapHeader attribute.
                Return Me.authenticationHeaderValueField
            End Get
            Set
                ' Stores the given reference without any check. Assigning Nothing returns the
                ' property to its starting state, and changes made later to the assigned object's
                ' members are seen by calls made after them.
                Me.authenticationHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows hides the base member rather than overriding it. Code holding this client
        ''' through a SoapHttpClientProtocol or WebClientProtocol reference reaches the base Url
        ''' directly and skips the credential rule below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' Reads straight through to the base class; only the setter adds the credential
                ' rule.
                Return MyBase.Url
            End Get
            Set
                ' This reads the old URL, so it has to run before MyBase.Url is replaced below.
                ' Default credentials are dropped only when three things hold: the old URL is
                ' local, no caller has set UseDefaultCredentials, and the new URL is not local.
                ' Example: a client built on localhost port 8080 starts with default credentials.
                ' Moving it to a remote host turns them off, while moving it to localhost port
                ' 9090 keeps them. Because of AndAlso, the new value is parsed here only when the
                ' first two tests pass. In every other case a malformed URL is stored without an
                ' error from this setter.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written to the base property so the flag stays False. Going through the
                    ' shadowed setter would record this automatic change as if a caller had chosen
                    ' it.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Runs on every path that gets past the check above, so the new address takes
                ' effect whether or not credentials were changed. If parsing the new value above
                ' throws UriFormatException, this line is never reached and the old URL stays in
                ' place.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, even of the current value, marks the choice as
        ''' explicit; from then on Url changes leave it alone. Like Url, this is bypassed when the
        ''' client is reached through a base-class reference.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' Reports the base value. The Url setter may have switched it off without touching
                ' this class's flag.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The base value is written first; the next line then records that a caller, not
                ' the local-URL rule, made the choice.
                MyBase.UseDefaultCredentials = value
                ' Example: a client is built for localhost port 8080, and a caller assigns True,
                ' which is the value it already has. The caller then sets Url to a remote host.
                ' Because the flag is now True, the Url setter skips its check, and default
                ' credentials are sent to the remote host as well.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event GetContactsPagedCompleted As GetContactsPagedCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactsCompressedPagedCompleted As GetContactsCompressedPagedCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactsCompleted As GetContactsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactsCompressedCompleted As GetContactsCompressedCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactCompleted As GetContactCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactCompressedCompleted As GetContactCompressedCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteContactCompleted As DeleteContactCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteContactGroupCompleted As DeleteContactGroupCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteContactsCompleted As DeleteContactsCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateContactCompleted As CreateContactCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateContactCompleted As UpdateContactCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactAddressCompleted As GetContactAddressCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactAddressesCompleted As GetContactAddressesCompletedEventHandler
        
        '''<remarks/>
        Public Event CreateContactAddressCompleted As CreateContactAddressCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateContactAddressCompleted As UpdateContactAddressCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdateContactsAddressCompleted As UpdateContactsAddressCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactImageCompleted As GetContactImageCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactImagesCompleted As GetContactImagesCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveContactImageCompleted As SaveContactImageCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteContactImageCompleted As DeleteContactImageCompletedEventHandler
        
        '''<remarks/>
        Public Event GetGroupMembersCompleted As GetGroupMembersCompletedEventHandler
        
        '''<remarks/>
        Public Event AddGroupMemberCompleted As AddGroupMemberCompletedEventHandler
        
        '''<remarks/>
        Public Event RemoveGroupMemberCompleted As RemoveGroupMemberCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveContactGroupCompleted As SaveContactGroupCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactGroupCompleted As GetContactGroupCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactGroupsCompleted As GetContactGroupsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactGroupOwnerIdByGroupIdCompleted As GetContactGroupOwnerIdByGroupIdCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactGroupIdsByGroupOwnerIdCompleted As GetContactGroupIdsByGroupOwnerIdCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactsExpirationDatesCompleted As GetContactsExpirationDatesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactTypesCompleted As GetContactTypesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactTypeCompleted As GetContactTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactGroupTypesCompleted As GetContactGroupTypesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetContactGroupTypeCompleted As GetContactGroupTypeCompletedEventHandler
        
        '''<remarks/>
        Public Event GetVersionCompleted As GetVersionCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactsPagedIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactsPaged(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactsPagedRequest As GetContactsPagedRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactsPagedResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactsPagedResponse
            ' The name string must equal this method's name, because the base class finds the SOAP
            ' action and message layout through the method that carries the attributes. With the
            ' bare parameter style, the request object is the whole SOAP body and results(0) is
            ' the deserialized response element. A SOAP fault is thrown as SoapException and a
            ' transport failure as WebException, both before the cast.
            Dim results() As Object = Me.Invoke("GetContactsPaged", New Object() {GetContactsPagedRequest})
            ' With Option Strict Off this cast is checked at run time. A result of any other type
            ' throws InvalidCastException.
            Return CType(results(0),GetContactsPagedResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactsPagedAsync(ByVal GetContactsPagedRequest As GetContactsPagedRequest)
            ' This overload passes Nothing as the user state. To cancel a call later through
            ' CancelAsync, use the overload below with a state object of your own and keep a
            ' reference to it.
            Me.GetContactsPagedAsync(GetContactsPagedRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactsPagedAsync(ByVal GetContactsPagedRequest As GetContactsPagedRequest, ByVal userState As Object)
            ' Created once and cached, so repeated asynchronous calls reuse the same delegate.
            If (Me.GetContactsPagedOperationCompleted Is Nothing) Then
                ' AddressOf Me binds the delegate to this client instance, so the callback always
                ' runs the handler of the client that started the call, and the cached delegate
                ' keeps a reference to that client.
                Me.GetContactsPagedOperationCompleted = AddressOf Me.OnGetContactsPagedOperationCompleted
            End If
            ' Returns at once. The base class captures the current synchronization context here,
            ' so the completion callback and the event run on the caller's context, such as a UI
            ' thread, when one exists. Several calls may be pending at the same time; only
            ' userState tells their completions apart.
            Me.InvokeAsync("GetContactsPaged", New Object() {GetContactsPagedRequest}, Me.GetContactsPagedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' The base class calls this through the cached delegate once the call ends, whether it
        ''' succeeded, failed or was cancelled.
        ''' </summary>
        Private Sub OnGetContactsPagedOperationCompleted(ByVal arg As Object)
            ' GetContactsPagedCompletedEvent is the hidden field behind the event. With no handler
            ' attached, the result and any error or cancellation are dropped without notice, so
            ' attach the handler before starting the call.
            If (Not (Me.GetContactsPagedCompletedEvent) Is Nothing) Then
                ' The base class always hands this callback an InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Errors and cancellation are passed on in the event arguments instead of being
                ' thrown here. Handlers must therefore check Error and Cancelled themselves.
                RaiseEvent GetContactsPagedCompleted(Me, New GetContactsPagedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactsCompressedPagedIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactsCompressedPaged(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactsCompressedPagedRequest As GetContactsCompressedPagedRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactsCompressedPagedResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactsCompressedPagedResponse
            ' Sent with the getContactsCompressedPagedIn action. The name string must stay in step
            ' with this method's name, or the base class cannot find the action.
            Dim results() As Object = Me.Invoke("GetContactsCompressedPaged", New Object() {GetContactsCompressedPagedRequest})
            ' With no ByRef parameters, results has exactly one element. If that element is
            ' Nothing, this cast returns Nothing instead of throwing.
            Return CType(results(0),GetContactsCompressedPagedResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactsCompressedPagedAsync(ByVal GetContactsCompressedPagedRequest As GetContactsCompressedPagedRequest)
            ' Behaves like the one-argument GetContactsPagedAsync: Nothing is the user state, so
            ' CancelAsync cannot single this call out later.
            Me.GetContactsCompressedPagedAsync(GetContactsCompressedPagedRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactsCompressedPagedAsync(ByVal GetContactsCompressedPagedRequest As GetContactsCompressedPagedRequest, ByVal userState As Object)
            ' Checked on every call; only the first asynchronous GetContactsCompressedPaged call
            ' on this instance finds the field Nothing.
            If (Me.GetContactsCompressedPagedOperationCompleted Is Nothing) Then
                Me.GetContactsCompressedPagedOperationCompleted = AddressOf Me.OnGetContactsCompressedPagedOperationCompleted
            End If
            ' The name string makes the base class use the SOAP action, header and element names
            ' declared on the synchronous GetContactsCompressedPaged method, so both paths send
            ' the same message.
            Me.InvokeAsync("GetContactsCompressedPaged", New Object() {GetContactsCompressedPagedRequest}, Me.GetContactsCompressedPagedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Private handler reached only through the cached delegate. It turns the base class's
        ''' completion arguments into the typed GetContactsCompressedPagedCompletedEventArgs.
        ''' </summary>
        Private Sub OnGetContactsCompressedPagedOperationCompleted(ByVal arg As Object)
            ' Reads the event's hidden backing field. With no subscriber the completion is
            ' discarded, and no event arguments are built.
            If (Not (Me.GetContactsCompressedPagedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The whole Results array is handed over, not just its first element, along with
                ' Error, Cancelled and the caller's user state. The sender is this client.
                RaiseEvent GetContactsCompressedPagedCompleted(Me, New GetContactsCompressedPagedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContacts(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactsRequest As GetContactsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactsResponse
            ' Sent with the getContactsIn action, using its own request and response types. Each
            ' call is one round trip, and this client adds no retry of its own.
            Dim results() As Object = Me.Invoke("GetContacts", New Object() {GetContactsRequest})
            ' Example: a normal reply gives a one-element results array whose element 0 is a
            ' GetContactsResponse, and this returns it as is. If Invoke throws, the cast never
            ' runs.
            Return CType(results(0),GetContactsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactsAsync(ByVal GetContactsRequest As GetContactsRequest)
            ' Forwards to the two-argument overload with no user state; it has no other logic.
            Me.GetContactsAsync(GetContactsRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactsAsync(ByVal GetContactsRequest As GetContactsRequest, ByVal userState As Object)
            ' Lazy creation: the delegate is built once per client instance and then reused by
            ' every later GetContactsAsync call.
            If (Me.GetContactsOperationCompleted Is Nothing) Then
                Me.GetContactsOperationCompleted = AddressOf Me.OnGetContactsOperationCompleted
            End If
            ' Returns before the network work completes; the result is reported only through
            ' GetContactsCompleted.
            Me.InvokeAsync("GetContacts", New Object() {GetContactsRequest}, Me.GetContactsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the object the base class passes when the GetContacts call ends.
        ''' </summary>
        Private Sub OnGetContactsOperationCompleted(ByVal arg As Object)
            ' Completion is forwarded only if a handler is attached when the call finishes; what
            ' was attached when it started does not matter.
            If (Not (Me.GetContactsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error holds the failure that the synchronous GetContacts would have thrown
                ' instead. UserState returns whatever object the caller passed to
                ' GetContactsAsync, unchanged.
                RaiseEvent GetContactsCompleted(Me, New GetContactsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactsCompressedIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactsCompressed(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactsCompressedRequest As GetContactsCompressedRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactsCompressedResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactsCompressedResponse
            ' Sent with the getContactsCompressedIn action. Its response type differs from
            ' GetContacts, so results(0) is cast to GetContactsCompressedResponse.
            Dim results() As Object = Me.Invoke("GetContactsCompressed", New Object() {GetContactsCompressedRequest})
            ' A Nothing result element passes through this cast as Nothing. A value of any type
            ' other than GetContactsCompressedResponse raises InvalidCastException here.
            Return CType(results(0),GetContactsCompressedResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactsCompressedAsync(ByVal GetContactsCompressedRequest As GetContactsCompressedRequest)
            ' Starts the call with Nothing as the state object, like the other one-argument
            ' overloads.
            Me.GetContactsCompressedAsync(GetContactsCompressedRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactsCompressedAsync(ByVal GetContactsCompressedRequest As GetContactsCompressedRequest, ByVal userState As Object)
            ' If two threads start this operation at once, both may see Nothing. Each then assigns
            ' a delegate to the same handler, and either one works.
            If (Me.GetContactsCompressedOperationCompleted Is Nothing) Then
                Me.GetContactsCompressedOperationCompleted = AddressOf Me.OnGetContactsCompressedOperationCompleted
            End If
            ' The request travels in a one-element array, exactly as in the synchronous
            ' GetContactsCompressed, because the bare style sends a single body element.
            Me.InvokeAsync("GetContactsCompressed", New Object() {GetContactsCompressedRequest}, Me.GetContactsCompressedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Called when the GetContactsCompressed call started on this instance is finished,
        ''' including failed and cancelled calls.
        ''' </summary>
        Private Sub OnGetContactsCompressedOperationCompleted(ByVal arg As Object)
            ' No subscriber means the outcome, including any error, is dropped here.
            If (Not (Me.GetContactsCompressedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers attached to the event are called in the order they were attached, each
                ' with this one arguments object.
                RaiseEvent GetContactsCompressedCompleted(Me, New GetContactsCompressedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContact(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactRequest As GetContactRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactResponse
            ' Single-contact read with the getContactIn action. Nothing here inspects the
            ' response, so any "not found" outcome reaches the caller exactly as the service sends
            ' it.
            Dim results() As Object = Me.Invoke("GetContact", New Object() {GetContactRequest})
            ' The cast returns the deserialized GetContactResponse as it is; nothing between
            ' Invoke and the return checks its contents.
            Return CType(results(0),GetContactResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactAsync(ByVal GetContactRequest As GetContactRequest)
            ' No user state is supplied, so UserState will be Nothing when GetContactCompleted is
            ' raised.
            Me.GetContactAsync(GetContactRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactAsync(ByVal GetContactRequest As GetContactRequest, ByVal userState As Object)
            ' Lazy creation of the GetContact callback; later calls skip the assignment.
            If (Me.GetContactOperationCompleted Is Nothing) Then
                Me.GetContactOperationCompleted = AddressOf Me.OnGetContactOperationCompleted
            End If
            ' The base class looks up the GetContact method by this name, so renaming the
            ' synchronous method without changing the string breaks the asynchronous path too.
            Me.InvokeAsync("GetContact", New Object() {GetContactRequest}, Me.GetContactOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs on the synchronization context captured when GetContactAsync was called. Where the
        ''' calling thread has none, it runs on a thread-pool thread.
        ''' </summary>
        Private Sub OnGetContactOperationCompleted(ByVal arg As Object)
            ' Checks for subscribers before doing any work, so an unobserved call costs no
            ' event-argument allocation.
            If (Not (Me.GetContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' An exception thrown by a handler escapes this method, because nothing here
                ' catches it.
                RaiseEvent GetContactCompleted(Me, New GetContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactCompressedIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactCompressed(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactCompressedRequest As GetContactCompressedRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactCompressedResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactCompressedResponse
            ' Sent with the getContactCompressedIn action. Like the other reads, a fault from the
            ' service is thrown, not turned into a return value.
            Dim results() As Object = Me.Invoke("GetContactCompressed", New Object() {GetContactCompressedRequest})
            ' One element in, one element out: results(0) is the GetContactCompressedResponse, and
            ' a Nothing element is returned as Nothing.
            Return CType(results(0),GetContactCompressedResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactCompressedAsync(ByVal GetContactCompressedRequest As GetContactCompressedRequest)
            ' Same pattern as the other one-argument overloads; the call cannot be told apart from
            ' others started without a state object.
            Me.GetContactCompressedAsync(GetContactCompressedRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactCompressedAsync(ByVal GetContactCompressedRequest As GetContactCompressedRequest, ByVal userState As Object)
            ' The delegate is created only on the first GetContactCompressedAsync call and kept
            ' for the life of the instance.
            If (Me.GetContactCompressedOperationCompleted Is Nothing) Then
                Me.GetContactCompressedOperationCompleted = AddressOf Me.OnGetContactCompressedOperationCompleted
            End If
            ' The request object is sent in a one-element parameter array, and userState is
            ' carried through to the completed event unchanged.
            Me.InvokeAsync("GetContactCompressed", New Object() {GetContactCompressedRequest}, Me.GetContactCompressedOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Private completion handler for GetContactCompressed; only the cached delegate refers to
        ''' it.
        ''' </summary>
        Private Sub OnGetContactCompressedOperationCompleted(ByVal arg As Object)
            ' With no handler attached, a failed or cancelled GetContactCompressed call leaves no
            ' trace.
            If (Not (Me.GetContactCompressedCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are copied across as reported by the base class; Results is
                ' the same array a synchronous call would have read element 0 from.
                RaiseEvent GetContactCompressedCompleted(Me, New GetContactCompressedCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:deleteContactIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteContact(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal DeleteContactRequest As DeleteContactRequest) As <System.Xml.Serialization.XmlElementAttribute("DeleteContactResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> DeleteContactResponse
            ' The delete is one attempt with no retry. A timeout throws WebException without
            ' telling whether the service already removed the contact, so check before sending it
            ' again.
            Dim results() As Object = Me.Invoke("DeleteContact", New Object() {DeleteContactRequest})
            ' Returns the deserialized DeleteContactResponse. A fault never reaches this line,
            ' because Invoke throws first.
            Return CType(results(0),DeleteContactResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteContactAsync(ByVal DeleteContactRequest As DeleteContactRequest)
            ' Delegates to the overload below with Nothing as the user state.
            Me.DeleteContactAsync(DeleteContactRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteContactAsync(ByVal DeleteContactRequest As DeleteContactRequest, ByVal userState As Object)
            ' Built on first use so that every DeleteContactAsync call on this client shares one
            ' delegate.
            If (Me.DeleteContactOperationCompleted Is Nothing) Then
                Me.DeleteContactOperationCompleted = AddressOf Me.OnDeleteContactOperationCompleted
            End If
            ' Like the synchronous DeleteContact, this sends one request with no retry. A failure
            ' shows up only in the completed event's Error.
            Me.InvokeAsync("DeleteContact", New Object() {DeleteContactRequest}, Me.DeleteContactOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Handler for the end of an asynchronous DeleteContact call.
        ''' </summary>
        Private Sub OnDeleteContactOperationCompleted(ByVal arg As Object)
            ' A delete whose outcome nobody subscribes to still runs on the service; only the
            ' notification is skipped.
            If (Not (Me.DeleteContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled tells a call stopped through CancelAsync apart from one that failed
                ' with an Error.
                RaiseEvent DeleteContactCompleted(Me, New DeleteContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:deleteContactGroupIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteContactGroup(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal DeleteContactGroupRequest As DeleteContactGroupRequest) As <System.Xml.Serialization.XmlElementAttribute("DeleteContactGroupResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> DeleteContactGroupResponse
            ' Sent with the deleteContactGroupIn action. The same single-attempt rule as
            ' DeleteContact applies.
            Dim results() As Object = Me.Invoke("DeleteContactGroup", New Object() {DeleteContactGroupRequest})
            ' results(0) becomes the return value; with no ByRef parameters there is nothing else
            ' in the array.
            Return CType(results(0),DeleteContactGroupResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteContactGroupAsync(ByVal DeleteContactGroupRequest As DeleteContactGroupRequest)
            ' Starts DeleteContactGroup asynchronously without a user state.
            Me.DeleteContactGroupAsync(DeleteContactGroupRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteContactGroupAsync(ByVal DeleteContactGroupRequest As DeleteContactGroupRequest, ByVal userState As Object)
            ' Lazily creates the DeleteContactGroup callback.
            If (Me.DeleteContactGroupOperationCompleted Is Nothing) Then
                Me.DeleteContactGroupOperationCompleted = AddressOf Me.OnDeleteContactGroupOperationCompleted
            End If
            ' The operation name must match the synchronous method's name exactly, as in Invoke.
            Me.InvokeAsync("DeleteContactGroup", New Object() {DeleteContactGroupRequest}, Me.DeleteContactGroupOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for DeleteContactGroup.
        ''' </summary>
        Private Sub OnDeleteContactGroupOperationCompleted(ByVal arg As Object)
            ' The hidden backing field is Nothing whenever no handler is attached.
            If (Not (Me.DeleteContactGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A new DeleteContactGroupCompletedEventArgs is built for each completion, so
                ' handlers of different calls never share one.
                RaiseEvent DeleteContactGroupCompleted(Me, New DeleteContactGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:deleteContactsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteContacts(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal DeleteContactsRequest As DeleteContactsRequest) As <System.Xml.Serialization.XmlElementAttribute("DeleteContactsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> DeleteContactsResponse
            ' One request carries the whole delete with the deleteContactsIn action. Whatever the
            ' service reports, in the response or as a fault, is passed straight through.
            Dim results() As Object = Me.Invoke("DeleteContacts", New Object() {DeleteContactsRequest})
            ' A response of another type would make this cast throw InvalidCastException; Nothing
            ' is returned as Nothing.
            Return CType(results(0),DeleteContactsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteContactsAsync(ByVal DeleteContactsRequest As DeleteContactsRequest)
            ' One-argument form: Nothing is used as the user state.
            Me.DeleteContactsAsync(DeleteContactsRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteContactsAsync(ByVal DeleteContactsRequest As DeleteContactsRequest, ByVal userState As Object)
            ' Only the first DeleteContactsAsync call creates the delegate.
            If (Me.DeleteContactsOperationCompleted Is Nothing) Then
                Me.DeleteContactsOperationCompleted = AddressOf Me.OnDeleteContactsOperationCompleted
            End If
            ' The whole batch travels as one request element, as in the synchronous
            ' DeleteContacts.
            Me.InvokeAsync("DeleteContacts", New Object() {DeleteContactsRequest}, Me.DeleteContactsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for DeleteContacts.
        ''' </summary>
        Private Sub OnDeleteContactsOperationCompleted(ByVal arg As Object)
            ' Nothing is raised unless a handler is attached at completion time.
            If (Not (Me.DeleteContactsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The sender argument is this client, so one handler can serve several client
                ' instances and tell them apart.
                RaiseEvent DeleteContactsCompleted(Me, New DeleteContactsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:createContactIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreateContact(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal CreateContactRequest As CreateContactRequest) As <System.Xml.Serialization.XmlElementAttribute("CreateContactResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> CreateContactResponse
            ' Creation with the createContactIn action. This client does nothing to prevent
            ' duplicates, so resending after a timeout may create a second contact.
            Dim results() As Object = Me.Invoke("CreateContact", New Object() {CreateContactRequest})
            ' The returned CreateContactResponse is whatever the service sent; this client adds
            ' nothing to it and takes nothing from it.
            Return CType(results(0),CreateContactResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateContactAsync(ByVal CreateContactRequest As CreateContactRequest)
            ' No user state here, so a cancel cannot single out this create.
            Me.CreateContactAsync(CreateContactRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateContactAsync(ByVal CreateContactRequest As CreateContactRequest, ByVal userState As Object)
            ' The CreateContact callback is created once and reused.
            If (Me.CreateContactOperationCompleted Is Nothing) Then
                Me.CreateContactOperationCompleted = AddressOf Me.OnCreateContactOperationCompleted
            End If
            ' Resending after an Error in CreateContactCompleted carries the same risk of a second
            ' contact as with the synchronous call.
            Me.InvokeAsync("CreateContact", New Object() {CreateContactRequest}, Me.CreateContactOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for CreateContact.
        ''' </summary>
        Private Sub OnCreateContactOperationCompleted(ByVal arg As Object)
            ' No subscriber, no notification: the contact may have been created even though the
            ' caller never hears of it.
            If (Not (Me.CreateContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A WebException reported in Error, such as a timeout, does not tell whether the
                ' service finished the create.
                RaiseEvent CreateContactCompleted(Me, New CreateContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:updateContactIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateContact(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal UpdateContactRequest As UpdateContactRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateContactResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> UpdateContactResponse
            ' Update with the updateContactIn action. The request is serialized during Invoke, so
            ' changes made to it after this call returns are not sent.
            Dim results() As Object = Me.Invoke("UpdateContact", New Object() {UpdateContactRequest})
            ' Returns the deserialized UpdateContactResponse; a Nothing element casts to Nothing.
            Return CType(results(0),UpdateContactResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateContactAsync(ByVal UpdateContactRequest As UpdateContactRequest)
            ' Passes Nothing as the user state.
            Me.UpdateContactAsync(UpdateContactRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateContactAsync(ByVal UpdateContactRequest As UpdateContactRequest, ByVal userState As Object)
            ' Lazily creates the UpdateContact callback delegate.
            If (Me.UpdateContactOperationCompleted Is Nothing) Then
                Me.UpdateContactOperationCompleted = AddressOf Me.OnUpdateContactOperationCompleted
            End If
            ' The request object is referenced from the parameter array while the call is pending.
            ' Changing it before the request has been written can change what is sent.
            Me.InvokeAsync("UpdateContact", New Object() {UpdateContactRequest}, Me.UpdateContactOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for UpdateContact.
        ''' </summary>
        Private Sub OnUpdateContactOperationCompleted(ByVal arg As Object)
            ' The check reads the hidden event field directly rather than calling the event.
            If (Not (Me.UpdateContactCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive Error set and Cancelled False when the update failed, and Error
                ' Nothing when it succeeded.
                RaiseEvent UpdateContactCompleted(Me, New UpdateContactCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactAddressIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactAddress(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactAddressRequest As GetContactAddressRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactAddressResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactAddressResponse
            ' Reads one address with the getContactAddressIn action.
            Dim results() As Object = Me.Invoke("GetContactAddress", New Object() {GetContactAddressRequest})
            ' Element 0 of results is the GetContactAddressResponse; with no ByRef parameters
            ' there are no other elements.
            Return CType(results(0),GetContactAddressResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactAddressAsync(ByVal GetContactAddressRequest As GetContactAddressRequest)
            ' Starts GetContactAddress asynchronously with Nothing as the user state.
            Me.GetContactAddressAsync(GetContactAddressRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactAddressAsync(ByVal GetContactAddressRequest As GetContactAddressRequest, ByVal userState As Object)
            ' The delegate for GetContactAddress is made once and reused.
            If (Me.GetContactAddressOperationCompleted Is Nothing) Then
                Me.GetContactAddressOperationCompleted = AddressOf Me.OnGetContactAddressOperationCompleted
            End If
            ' The action and header come from the synchronous GetContactAddress method's
            ' attributes, found through this name.
            Me.InvokeAsync("GetContactAddress", New Object() {GetContactAddressRequest}, Me.GetContactAddressOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetContactAddress.
        ''' </summary>
        Private Sub OnGetContactAddressOperationCompleted(ByVal arg As Object)
            ' Unobserved completions are discarded.
            If (Not (Me.GetContactAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on exactly as the base class
                ' reported them.
                RaiseEvent GetContactAddressCompleted(Me, New GetContactAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactAddressesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactAddresses(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactAddressesRequest As GetContactAddressesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactAddressesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactAddressesResponse
            ' Sent with the getContactAddressesIn action; the answer arrives in a single response.
            Dim results() As Object = Me.Invoke("GetContactAddresses", New Object() {GetContactAddressesRequest})
            ' A Nothing element casts to Nothing; any other type than GetContactAddressesResponse
            ' throws here.
            Return CType(results(0),GetContactAddressesResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactAddressesAsync(ByVal GetContactAddressesRequest As GetContactAddressesRequest)
            ' No state object; see the two-argument overload.
            Me.GetContactAddressesAsync(GetContactAddressesRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactAddressesAsync(ByVal GetContactAddressesRequest As GetContactAddressesRequest, ByVal userState As Object)
            ' Created on first use only.
            If (Me.GetContactAddressesOperationCompleted Is Nothing) Then
                Me.GetContactAddressesOperationCompleted = AddressOf Me.OnGetContactAddressesOperationCompleted
            End If
            ' Returns at once. The single response is delivered later through
            ' GetContactAddressesCompleted.
            Me.InvokeAsync("GetContactAddresses", New Object() {GetContactAddressesRequest}, Me.GetContactAddressesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetContactAddresses.
        ''' </summary>
        Private Sub OnGetContactAddressesOperationCompleted(ByVal arg As Object)
            ' If no handler is attached the result is dropped.
            If (Not (Me.GetContactAddressesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event arguments wrap the same Results array the base class produced.
                RaiseEvent GetContactAddressesCompleted(Me, New GetContactAddressesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:createContactAddressIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreateContactAddress(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal CreateContactAddressRequest As CreateContactAddressRequest) As <System.Xml.Serialization.XmlElementAttribute("CreateContactAddressResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> CreateContactAddressResponse
            ' Creates an address with the createContactAddressIn action. The resend caution given
            ' for CreateContact applies here too.
            Dim results() As Object = Me.Invoke("CreateContactAddress", New Object() {CreateContactAddressRequest})
            ' Returns the CreateContactAddressResponse as deserialized, with no checks.
            Return CType(results(0),CreateContactAddressResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateContactAddressAsync(ByVal CreateContactAddressRequest As CreateContactAddressRequest)
            ' Uses Nothing as the user state.
            Me.CreateContactAddressAsync(CreateContactAddressRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateContactAddressAsync(ByVal CreateContactAddressRequest As CreateContactAddressRequest, ByVal userState As Object)
            ' Lazily builds the CreateContactAddress callback.
            If (Me.CreateContactAddressOperationCompleted Is Nothing) Then
                Me.CreateContactAddressOperationCompleted = AddressOf Me.OnCreateContactAddressOperationCompleted
            End If
            ' A second CreateContactAddressAsync call made while the first is pending sends a
            ' second, independent request.
            Me.InvokeAsync("CreateContactAddress", New Object() {CreateContactAddressRequest}, Me.CreateContactAddressOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for CreateContactAddress.
        ''' </summary>
        Private Sub OnCreateContactAddressOperationCompleted(ByVal arg As Object)
            ' Whether the address was created is reported only if someone is listening.
            If (Not (Me.CreateContactAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState lets a handler match this completion with the
                ' CreateContactAddressAsync call that started it.
                RaiseEvent CreateContactAddressCompleted(Me, New CreateContactAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:updateContactAddressIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateContactAddress(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal UpdateContactAddressRequest As UpdateContactAddressRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateContactAddressResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> UpdateContactAddressResponse
            ' Updates one address with the updateContactAddressIn action.
            Dim results() As Object = Me.Invoke("UpdateContactAddress", New Object() {UpdateContactAddressRequest})
            ' The cast target matches the response element named in the return attribute,
            ' UpdateContactAddressResponse.
            Return CType(results(0),UpdateContactAddressResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateContactAddressAsync(ByVal UpdateContactAddressRequest As UpdateContactAddressRequest)
            ' One-argument overload; Nothing is the state.
            Me.UpdateContactAddressAsync(UpdateContactAddressRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateContactAddressAsync(ByVal UpdateContactAddressRequest As UpdateContactAddressRequest, ByVal userState As Object)
            ' Built once per instance.
            If (Me.UpdateContactAddressOperationCompleted Is Nothing) Then
                Me.UpdateContactAddressOperationCompleted = AddressOf Me.OnUpdateContactAddressOperationCompleted
            End If
            ' Sends with the updateContactAddressIn action, the same one the synchronous method
            ' declares.
            Me.InvokeAsync("UpdateContactAddress", New Object() {UpdateContactAddressRequest}, Me.UpdateContactAddressOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for UpdateContactAddress.
        ''' </summary>
        Private Sub OnUpdateContactAddressOperationCompleted(ByVal arg As Object)
            ' No subscriber means the completion is ignored.
            If (Not (Me.UpdateContactAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is Nothing on success; otherwise it holds the exception the synchronous
                ' call would have thrown.
                RaiseEvent UpdateContactAddressCompleted(Me, New UpdateContactAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:updateContactsAddressIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdateContactsAddress(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal UpdateContactsAddressRequest As UpdateContactsAddressRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdateContactsAddressResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> UpdateContactsAddressResponse
            ' Sent with the updateContactsAddressIn action. The plural Contacts tells it apart
            ' from UpdateContactAddress above, and the two take different request types.
            Dim results() As Object = Me.Invoke("UpdateContactsAddress", New Object() {UpdateContactsAddressRequest})
            ' results(0) is cast to UpdateContactsAddressResponse, the type named in this method's
            ' return attribute.
            Return CType(results(0),UpdateContactsAddressResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdateContactsAddressAsync(ByVal UpdateContactsAddressRequest As UpdateContactsAddressRequest)
            ' Calls the two-argument overload with Nothing.
            Me.UpdateContactsAddressAsync(UpdateContactsAddressRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdateContactsAddressAsync(ByVal UpdateContactsAddressRequest As UpdateContactsAddressRequest, ByVal userState As Object)
            ' The plural operation has its own cached delegate, separate from
            ' UpdateContactAddress.
            If (Me.UpdateContactsAddressOperationCompleted Is Nothing) Then
                Me.UpdateContactsAddressOperationCompleted = AddressOf Me.OnUpdateContactsAddressOperationCompleted
            End If
            ' The operation name here is UpdateContactsAddress, with a plural Contacts, matching
            ' the synchronous method exactly.
            Me.InvokeAsync("UpdateContactsAddress", New Object() {UpdateContactsAddressRequest}, Me.UpdateContactsAddressOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for UpdateContactsAddress.
        ''' </summary>
        Private Sub OnUpdateContactsAddressOperationCompleted(ByVal arg As Object)
            ' Skipped entirely when nobody subscribes.
            If (Not (Me.UpdateContactsAddressCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The arguments object is typed per operation, so handlers of
                ' UpdateContactAddressCompleted and of this event are not interchangeable.
                RaiseEvent UpdateContactsAddressCompleted(Me, New UpdateContactsAddressCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactImageIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactImage(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactImageRequest As GetContactImageRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactImageResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactImageResponse
            ' Sent with the getContactImageIn action. The client's Timeout covers the whole call,
            ' including the transfer of the response.
            Dim results() As Object = Me.Invoke("GetContactImage", New Object() {GetContactImageRequest})
            ' If the whole call does not finish within the client's Timeout, Invoke throws a
            ' WebException and this line is not reached.
            Return CType(results(0),GetContactImageResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactImageAsync(ByVal GetContactImageRequest As GetContactImageRequest)
            ' Starts GetContactImage with no user state.
            Me.GetContactImageAsync(GetContactImageRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactImageAsync(ByVal GetContactImageRequest As GetContactImageRequest, ByVal userState As Object)
            ' Lazily creates the GetContactImage callback.
            If (Me.GetContactImageOperationCompleted Is Nothing) Then
                Me.GetContactImageOperationCompleted = AddressOf Me.OnGetContactImageOperationCompleted
            End If
            ' The asynchronous call ends under the same Timeout as the synchronous one.
            Me.InvokeAsync("GetContactImage", New Object() {GetContactImageRequest}, Me.GetContactImageOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetContactImage.
        ''' </summary>
        Private Sub OnGetContactImageOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the downloaded response is discarded.
            If (Not (Me.GetContactImageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the deserialized GetContactImageResponse at index 0, as in the
                ' synchronous path.
                RaiseEvent GetContactImageCompleted(Me, New GetContactImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactImagesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactImages(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactImagesRequest As GetContactImagesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactImagesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactImagesResponse
            ' Sent with the getContactImagesIn action; everything comes back in a single response.
            Dim results() As Object = Me.Invoke("GetContactImages", New Object() {GetContactImagesRequest})
            ' Returns the GetContactImagesResponse from the single reply; a Nothing element casts
            ' to Nothing.
            Return CType(results(0),GetContactImagesResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactImagesAsync(ByVal GetContactImagesRequest As GetContactImagesRequest)
            ' No user state is given.
            Me.GetContactImagesAsync(GetContactImagesRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactImagesAsync(ByVal GetContactImagesRequest As GetContactImagesRequest, ByVal userState As Object)
            ' The delegate is made once per instance.
            If (Me.GetContactImagesOperationCompleted Is Nothing) Then
                Me.GetContactImagesOperationCompleted = AddressOf Me.OnGetContactImagesOperationCompleted
            End If
            ' The whole reply must arrive before GetContactImagesCompleted can be raised.
            Me.InvokeAsync("GetContactImages", New Object() {GetContactImagesRequest}, Me.GetContactImagesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetContactImages.
        ''' </summary>
        Private Sub OnGetContactImagesOperationCompleted(ByVal arg As Object)
            ' Completion is dropped without a subscriber.
            If (Not (Me.GetContactImagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler receives the full result of the one reply, or the Error that ended
                ' it.
                RaiseEvent GetContactImagesCompleted(Me, New GetContactImagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:saveContactImageIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SaveContactImage(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal SaveContactImageRequest As SaveContactImageRequest) As <System.Xml.Serialization.XmlElementAttribute("SaveContactImageResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> SaveContactImageResponse
            ' Saves an image with the saveContactImageIn action. The client does not retry, so a
            ' timeout leaves it unknown whether the save took effect.
            Dim results() As Object = Me.Invoke("SaveContactImage", New Object() {SaveContactImageRequest})
            ' Returns the deserialized SaveContactImageResponse unchanged.
            Return CType(results(0),SaveContactImageResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveContactImageAsync(ByVal SaveContactImageRequest As SaveContactImageRequest)
            ' Passes Nothing as the user state.
            Me.SaveContactImageAsync(SaveContactImageRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveContactImageAsync(ByVal SaveContactImageRequest As SaveContactImageRequest, ByVal userState As Object)
            ' Lazily creates the SaveContactImage callback.
            If (Me.SaveContactImageOperationCompleted Is Nothing) Then
                Me.SaveContactImageOperationCompleted = AddressOf Me.OnSaveContactImageOperationCompleted
            End If
            ' After a timeout reported in SaveContactImageCompleted, it is unknown whether the
            ' save took effect, as with the synchronous call.
            Me.InvokeAsync("SaveContactImage", New Object() {SaveContactImageRequest}, Me.SaveContactImageOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for SaveContactImage.
        ''' </summary>
        Private Sub OnSaveContactImageOperationCompleted(ByVal arg As Object)
            ' If nobody listens, success and failure look the same to the caller.
            If (Not (Me.SaveContactImageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Cancelled is True only for a call stopped through CancelAsync with its user
                ' state.
                RaiseEvent SaveContactImageCompleted(Me, New SaveContactImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:deleteContactImageIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteContactImage(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal DeleteContactImageRequest As DeleteContactImageRequest) As <System.Xml.Serialization.XmlElementAttribute("DeleteContactImageResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> DeleteContactImageResponse
            ' Sent with the deleteContactImageIn action, as a single attempt like the other
            ' deletes.
            Dim results() As Object = Me.Invoke("DeleteContactImage", New Object() {DeleteContactImageRequest})
            ' results(0) is cast to DeleteContactImageResponse; a fault has already been thrown by
            ' Invoke.
            Return CType(results(0),DeleteContactImageResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteContactImageAsync(ByVal DeleteContactImageRequest As DeleteContactImageRequest)
            ' One-argument form with no state object.
            Me.DeleteContactImageAsync(DeleteContactImageRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteContactImageAsync(ByVal DeleteContactImageRequest As DeleteContactImageRequest, ByVal userState As Object)
            ' Built on the first DeleteContactImageAsync call.
            If (Me.DeleteContactImageOperationCompleted Is Nothing) Then
                Me.DeleteContactImageOperationCompleted = AddressOf Me.OnDeleteContactImageOperationCompleted
            End If
            ' One attempt, no retry, as with the other delete operations.
            Me.InvokeAsync("DeleteContactImage", New Object() {DeleteContactImageRequest}, Me.DeleteContactImageOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for DeleteContactImage.
        ''' </summary>
        Private Sub OnDeleteContactImageOperationCompleted(ByVal arg As Object)
            ' The completion is ignored when no handler is attached.
            If (Not (Me.DeleteContactImageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The handler decides from Error whether the delete went through.
                RaiseEvent DeleteContactImageCompleted(Me, New DeleteContactImageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getGroupMembersIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetGroupMembers(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetGroupMembersRequest As GetGroupMembersRequest) As <System.Xml.Serialization.XmlElementAttribute("GetGroupMembersResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetGroupMembersResponse
            ' Reads group members with the getGroupMembersIn action.
            Dim results() As Object = Me.Invoke("GetGroupMembers", New Object() {GetGroupMembersRequest})
            ' Returns the GetGroupMembersResponse as sent; a Nothing element stays Nothing.
            Return CType(results(0),GetGroupMembersResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetGroupMembersAsync(ByVal GetGroupMembersRequest As GetGroupMembersRequest)
            ' Starts GetGroupMembers without a user state.
            Me.GetGroupMembersAsync(GetGroupMembersRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetGroupMembersAsync(ByVal GetGroupMembersRequest As GetGroupMembersRequest, ByVal userState As Object)
            ' Lazily creates the GetGroupMembers callback.
            If (Me.GetGroupMembersOperationCompleted Is Nothing) Then
                Me.GetGroupMembersOperationCompleted = AddressOf Me.OnGetGroupMembersOperationCompleted
            End If
            ' The request is wrapped in a one-element array for the bare message body.
            Me.InvokeAsync("GetGroupMembers", New Object() {GetGroupMembersRequest}, Me.GetGroupMembersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetGroupMembers.
        ''' </summary>
        Private Sub OnGetGroupMembersOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the members read are discarded.
            If (Not (Me.GetGroupMembersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is passed as a whole; the typed event arguments decide how to expose it.
                RaiseEvent GetGroupMembersCompleted(Me, New GetGroupMembersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:addGroupMemberIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AddGroupMember(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal AddGroupMemberRequest As AddGroupMemberRequest) As <System.Xml.Serialization.XmlElementAttribute("AddGroupMemberResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> AddGroupMemberResponse
            ' Sent with the addGroupMemberIn action. Resending after a timeout asks the service to
            ' add the same member a second time.
            Dim results() As Object = Me.Invoke("AddGroupMember", New Object() {AddGroupMemberRequest})
            ' Returns the AddGroupMemberResponse; nothing here tells a new membership from one
            ' that already existed.
            Return CType(results(0),AddGroupMemberResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub AddGroupMemberAsync(ByVal AddGroupMemberRequest As AddGroupMemberRequest)
            ' No user state is supplied.
            Me.AddGroupMemberAsync(AddGroupMemberRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddGroupMemberAsync(ByVal AddGroupMemberRequest As AddGroupMemberRequest, ByVal userState As Object)
            ' The delegate is created once and shared by every later AddGroupMemberAsync call.
            If (Me.AddGroupMemberOperationCompleted Is Nothing) Then
                Me.AddGroupMemberOperationCompleted = AddressOf Me.OnAddGroupMemberOperationCompleted
            End If
            ' Starting this again after an error sends a second add request for the same member,
            ' as with the synchronous call.
            Me.InvokeAsync("AddGroupMember", New Object() {AddGroupMemberRequest}, Me.AddGroupMemberOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for AddGroupMember.
        ''' </summary>
        Private Sub OnAddGroupMemberOperationCompleted(ByVal arg As Object)
            ' No handler, no notification.
            If (Not (Me.AddGroupMemberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A handler that retries on Error should keep the duplicate-add risk in mind.
                RaiseEvent AddGroupMemberCompleted(Me, New AddGroupMemberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:removeGroupMemberIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RemoveGroupMember(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal RemoveGroupMemberRequest As RemoveGroupMemberRequest) As <System.Xml.Serialization.XmlElementAttribute("RemoveGroupMemberResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> RemoveGroupMemberResponse
            ' Sent with the removeGroupMemberIn action, as one attempt with no retry.
            Dim results() As Object = Me.Invoke("RemoveGroupMember", New Object() {RemoveGroupMemberRequest})
            ' The cast yields the RemoveGroupMemberResponse or Nothing, and throws
            ' InvalidCastException for any other type.
            Return CType(results(0),RemoveGroupMemberResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RemoveGroupMemberAsync(ByVal RemoveGroupMemberRequest As RemoveGroupMemberRequest)
            ' Passes Nothing as the user state.
            Me.RemoveGroupMemberAsync(RemoveGroupMemberRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RemoveGroupMemberAsync(ByVal RemoveGroupMemberRequest As RemoveGroupMemberRequest, ByVal userState As Object)
            ' Lazily creates the RemoveGroupMember callback.
            If (Me.RemoveGroupMemberOperationCompleted Is Nothing) Then
                Me.RemoveGroupMemberOperationCompleted = AddressOf Me.OnRemoveGroupMemberOperationCompleted
            End If
            ' A single request is sent; the base class does not repeat it.
            Me.InvokeAsync("RemoveGroupMember", New Object() {RemoveGroupMemberRequest}, Me.RemoveGroupMemberOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for RemoveGroupMember.
        ''' </summary>
        Private Sub OnRemoveGroupMemberOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when nobody subscribes.
            If (Not (Me.RemoveGroupMemberCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error carries any transport failure or SOAP fault for the removal.
                RaiseEvent RemoveGroupMemberCompleted(Me, New RemoveGroupMemberCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:saveContactGroupIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SaveContactGroup(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal SaveContactGroupRequest As SaveContactGroupRequest) As <System.Xml.Serialization.XmlElementAttribute("SaveContactGroupResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> SaveContactGroupResponse
            ' Sent with the saveContactGroupIn action. The request is serialized as it stands when
            ' Invoke runs.
            Dim results() As Object = Me.Invoke("SaveContactGroup", New Object() {SaveContactGroupRequest})
            ' Returns the SaveContactGroupResponse exactly as deserialized.
            Return CType(results(0),SaveContactGroupResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveContactGroupAsync(ByVal SaveContactGroupRequest As SaveContactGroupRequest)
            ' One-argument overload; the user state is Nothing.
            Me.SaveContactGroupAsync(SaveContactGroupRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveContactGroupAsync(ByVal SaveContactGroupRequest As SaveContactGroupRequest, ByVal userState As Object)
            ' Built once per instance on first use.
            If (Me.SaveContactGroupOperationCompleted Is Nothing) Then
                Me.SaveContactGroupOperationCompleted = AddressOf Me.OnSaveContactGroupOperationCompleted
            End If
            ' The request array holds a reference to the caller's object, not a copy, until the
            ' request is written.
            Me.InvokeAsync("SaveContactGroup", New Object() {SaveContactGroupRequest}, Me.SaveContactGroupOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for SaveContactGroup.
        ''' </summary>
        Private Sub OnSaveContactGroupOperationCompleted(ByVal arg As Object)
            ' Skipped when no handler is attached.
            If (Not (Me.SaveContactGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is returned as the caller passed it, so it can carry the group being
                ' saved.
                RaiseEvent SaveContactGroupCompleted(Me, New SaveContactGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactGroupIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactGroup(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactGroupRequest As GetContactGroupRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactGroupResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactGroupResponse
            ' Reads one group with the getContactGroupIn action.
            Dim results() As Object = Me.Invoke("GetContactGroup", New Object() {GetContactGroupRequest})
            ' A Nothing element casts to Nothing; otherwise the GetContactGroupResponse is
            ' returned as is.
            Return CType(results(0),GetContactGroupResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactGroupAsync(ByVal GetContactGroupRequest As GetContactGroupRequest)
            ' Starts GetContactGroup with no user state.
            Me.GetContactGroupAsync(GetContactGroupRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactGroupAsync(ByVal GetContactGroupRequest As GetContactGroupRequest, ByVal userState As Object)
            ' Lazily creates the GetContactGroup callback.
            If (Me.GetContactGroupOperationCompleted Is Nothing) Then
                Me.GetContactGroupOperationCompleted = AddressOf Me.OnGetContactGroupOperationCompleted
            End If
            ' The name GetContactGroup must match the singular synchronous method;
            ' GetContactGroups is a different operation.
            Me.InvokeAsync("GetContactGroup", New Object() {GetContactGroupRequest}, Me.GetContactGroupOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetContactGroup.
        ''' </summary>
        Private Sub OnGetContactGroupOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the group read is discarded.
            If (Not (Me.GetContactGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed event arguments are built fresh for each completion.
                RaiseEvent GetContactGroupCompleted(Me, New GetContactGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactGroupsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactGroups(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactGroupsRequest As GetContactGroupsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactGroupsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactGroupsResponse
            ' Sent with the getContactGroupsIn action; the answer arrives in a single response.
            Dim results() As Object = Me.Invoke("GetContactGroups", New Object() {GetContactGroupsRequest})
            ' Returns the GetContactGroupsResponse; every group comes in this one object.
            Return CType(results(0),GetContactGroupsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactGroupsAsync(ByVal GetContactGroupsRequest As GetContactGroupsRequest)
            ' No state object is passed.
            Me.GetContactGroupsAsync(GetContactGroupsRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactGroupsAsync(ByVal GetContactGroupsRequest As GetContactGroupsRequest, ByVal userState As Object)
            ' Created on first use only.
            If (Me.GetContactGroupsOperationCompleted Is Nothing) Then
                Me.GetContactGroupsOperationCompleted = AddressOf Me.OnGetContactGroupsOperationCompleted
            End If
            ' Returns at once; the groups arrive with GetContactGroupsCompleted.
            Me.InvokeAsync("GetContactGroups", New Object() {GetContactGroupsRequest}, Me.GetContactGroupsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetContactGroups.
        ''' </summary>
        Private Sub OnGetContactGroupsOperationCompleted(ByVal arg As Object)
            ' If nobody listens, the result is not kept.
            If (Not (Me.GetContactGroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' An exception thrown by a handler here is not caught by this class.
                RaiseEvent GetContactGroupsCompleted(Me, New GetContactGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactGroupOwnerIdByGroupIdIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactGroupOwnerIdByGroupId(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactGroupOwnerIdByGroupIdRequest As GetContactGroupOwnerIdByGroupIdRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactGroupOwnerIdByGroupIdResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactGroupOwnerIdByGroupIdResponse
            ' Sent with the getContactGroupOwnerIdByGroupIdIn action. It returns a response
            ' object, unlike GetContactGroupIdsByGroupOwnerId below, which returns a bare array.
            Dim results() As Object = Me.Invoke("GetContactGroupOwnerIdByGroupId", New Object() {GetContactGroupOwnerIdByGroupIdRequest})
            ' Returns the response object as deserialized; a Nothing element is returned as
            ' Nothing.
            Return CType(results(0),GetContactGroupOwnerIdByGroupIdResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactGroupOwnerIdByGroupIdAsync(ByVal GetContactGroupOwnerIdByGroupIdRequest As GetContactGroupOwnerIdByGroupIdRequest)
            ' Passes Nothing as the user state.
            Me.GetContactGroupOwnerIdByGroupIdAsync(GetContactGroupOwnerIdByGroupIdRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactGroupOwnerIdByGroupIdAsync(ByVal GetContactGroupOwnerIdByGroupIdRequest As GetContactGroupOwnerIdByGroupIdRequest, ByVal userState As Object)
            ' Lazily creates the GetContactGroupOwnerIdByGroupId callback.
            If (Me.GetContactGroupOwnerIdByGroupIdOperationCompleted Is Nothing) Then
                Me.GetContactGroupOwnerIdByGroupIdOperationCompleted = AddressOf Me.OnGetContactGroupOwnerIdByGroupIdOperationCompleted
            End If
            ' Uses the long operation name exactly as the synchronous method spells it.
            Me.InvokeAsync("GetContactGroupOwnerIdByGroupId", New Object() {GetContactGroupOwnerIdByGroupIdRequest}, Me.GetContactGroupOwnerIdByGroupIdOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetContactGroupOwnerIdByGroupId.
        ''' </summary>
        Private Sub OnGetContactGroupOwnerIdByGroupIdOperationCompleted(ByVal arg As Object)
            ' The completion is ignored without a subscriber.
            If (Not (Me.GetContactGroupOwnerIdByGroupIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the response object at index 0, as in the synchronous call.
                RaiseEvent GetContactGroupOwnerIdByGroupIdCompleted(Me, New GetContactGroupOwnerIdByGroupIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactGroupIdsByGroupOwnerIdIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactGroupIdsByGroupOwnerId(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactGroupIdsByGroupOwnerIdRequest As GetContactGroupIdsByGroupOwnerIdRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetContactGroupIdsByGroupOwnerIdResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs"),  _
         System.Xml.Serialization.XmlArrayItemAttribute("ContactGroupIds", IsNullable:=false)> String()
            ' Unlike most operations, this one returns no response object. The XmlArray attributes
            ' map the response element straight onto the array, one string per ContactGroupIds
            ' element, so the cast is to String().
            Dim results() As Object = Me.Invoke("GetContactGroupIdsByGroupOwnerId", New Object() {GetContactGroupIdsByGroupOwnerIdRequest})
            ' The cast target is String(), matching the XmlArray return attributes; a Nothing
            ' element casts to Nothing rather than to an empty array.
            Return CType(results(0),String())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactGroupIdsByGroupOwnerIdAsync(ByVal GetContactGroupIdsByGroupOwnerIdRequest As GetContactGroupIdsByGroupOwnerIdRequest)
            ' Starts the ID lookup without a user state.
            Me.GetContactGroupIdsByGroupOwnerIdAsync(GetContactGroupIdsByGroupOwnerIdRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactGroupIdsByGroupOwnerIdAsync(ByVal GetContactGroupIdsByGroupOwnerIdRequest As GetContactGroupIdsByGroupOwnerIdRequest, ByVal userState As Object)
            ' Lazily creates the GetContactGroupIdsByGroupOwnerId callback.
            If (Me.GetContactGroupIdsByGroupOwnerIdOperationCompleted Is Nothing) Then
                Me.GetContactGroupIdsByGroupOwnerIdOperationCompleted = AddressOf Me.OnGetContactGroupIdsByGroupOwnerIdOperationCompleted
            End If
            ' The array-shaped return declared on the synchronous method also decides how the
            ' asynchronous reply is read.
            Me.InvokeAsync("GetContactGroupIdsByGroupOwnerId", New Object() {GetContactGroupIdsByGroupOwnerIdRequest}, Me.GetContactGroupIdsByGroupOwnerIdOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetContactGroupIdsByGroupOwnerId.
        ''' </summary>
        Private Sub OnGetContactGroupIdsByGroupOwnerIdOperationCompleted(ByVal arg As Object)
            ' No subscriber means the ID list is discarded.
            If (Not (Me.GetContactGroupIdsByGroupOwnerIdCompletedEvent) Is Nothing) Then
                ' As in every handler, the base class's argument is cast before its parts are
                ' copied.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries the String array itself, so handlers get the IDs without a
                ' response wrapper.
                RaiseEvent GetContactGroupIdsByGroupOwnerIdCompleted(Me, New GetContactGroupIdsByGroupOwnerIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactsExpirationDatesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactsExpirationDates(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactsExpirationDatesRequest As GetContactsExpirationDatesRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactsExpirationDatesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactsExpirationDatesResponse
            ' Sent with the getContactsExpirationDatesIn action and cast to its own response type.
            Dim results() As Object = Me.Invoke("GetContactsExpirationDates", New Object() {GetContactsExpirationDatesRequest})
            ' A response of another type throws InvalidCastException here; Nothing passes through.
            Return CType(results(0),GetContactsExpirationDatesResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactsExpirationDatesAsync(ByVal GetContactsExpirationDatesRequest As GetContactsExpirationDatesRequest)
            ' No user state is given.
            Me.GetContactsExpirationDatesAsync(GetContactsExpirationDatesRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactsExpirationDatesAsync(ByVal GetContactsExpirationDatesRequest As GetContactsExpirationDatesRequest, ByVal userState As Object)
            ' The GetContactsExpirationDates delegate is created once per instance.
            If (Me.GetContactsExpirationDatesOperationCompleted Is Nothing) Then
                Me.GetContactsExpirationDatesOperationCompleted = AddressOf Me.OnGetContactsExpirationDatesOperationCompleted
            End If
            ' Sent with the same action and header as the synchronous GetContactsExpirationDates.
            Me.InvokeAsync("GetContactsExpirationDates", New Object() {GetContactsExpirationDatesRequest}, Me.GetContactsExpirationDatesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetContactsExpirationDates.
        ''' </summary>
        Private Sub OnGetContactsExpirationDatesOperationCompleted(ByVal arg As Object)
            ' Completion is discarded when nothing is subscribed.
            If (Not (Me.GetContactsExpirationDatesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, Cancelled and UserState are passed on unchanged from the base class.
                RaiseEvent GetContactsExpirationDatesCompleted(Me, New GetContactsExpirationDatesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactTypesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactTypes(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactTypesRequest As GetContactTypesRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetContactTypesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs"),  _
         System.Xml.Serialization.XmlArrayItemAttribute("ContactTypes", IsNullable:=false)> ContactType()
            ' Returns the ContactTypes items directly as an array rather than inside a response
            ' object.
            Dim results() As Object = Me.Invoke("GetContactTypes", New Object() {GetContactTypesRequest})
            ' Each ContactTypes element becomes one ContactType in the returned array; a Nothing
            ' result element casts to Nothing.
            Return CType(results(0),ContactType())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactTypesAsync(ByVal GetContactTypesRequest As GetContactTypesRequest)
            ' Passes Nothing as the user state.
            Me.GetContactTypesAsync(GetContactTypesRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactTypesAsync(ByVal GetContactTypesRequest As GetContactTypesRequest, ByVal userState As Object)
            ' Lazily creates the GetContactTypes callback.
            If (Me.GetContactTypesOperationCompleted Is Nothing) Then
                Me.GetContactTypesOperationCompleted = AddressOf Me.OnGetContactTypesOperationCompleted
            End If
            ' The XmlArray shape declared on the synchronous GetContactTypes also applies to this
            ' asynchronous call.
            Me.InvokeAsync("GetContactTypes", New Object() {GetContactTypesRequest}, Me.GetContactTypesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetContactTypes.
        ''' </summary>
        Private Sub OnGetContactTypesOperationCompleted(ByVal arg As Object)
            ' The type list is dropped without a subscriber.
            If (Not (Me.GetContactTypesCompletedEvent) Is Nothing) Then
                ' The cast is the same one every handler makes before building its typed
                ' arguments.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the ContactType array itself, matching the synchronous method.
                RaiseEvent GetContactTypesCompleted(Me, New GetContactTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactTypeIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactType(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactTypeRequest As GetContactTypeRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactTypeResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactTypeResponse
            ' Sent with the getContactTypeIn action. Unlike GetContactTypes, it returns a response
            ' object rather than an array.
            Dim results() As Object = Me.Invoke("GetContactType", New Object() {GetContactTypeRequest})
            ' The cast is to GetContactTypeResponse, not to an array, because this method's return
            ' uses XmlElement rather than XmlArray.
            Return CType(results(0),GetContactTypeResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactTypeAsync(ByVal GetContactTypeRequest As GetContactTypeRequest)
            ' No user state is supplied.
            Me.GetContactTypeAsync(GetContactTypeRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactTypeAsync(ByVal GetContactTypeRequest As GetContactTypeRequest, ByVal userState As Object)
            ' Created once and reused.
            If (Me.GetContactTypeOperationCompleted Is Nothing) Then
                Me.GetContactTypeOperationCompleted = AddressOf Me.OnGetContactTypeOperationCompleted
            End If
            ' Note the singular name: GetContactType and GetContactTypes share no delegate,
            ' handler or event.
            Me.InvokeAsync("GetContactType", New Object() {GetContactTypeRequest}, Me.GetContactTypeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetContactType.
        ''' </summary>
        Private Sub OnGetContactTypeOperationCompleted(ByVal arg As Object)
            ' Nothing happens without a handler.
            If (Not (Me.GetContactTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the single GetContactTypeResponse at index 0.
                RaiseEvent GetContactTypeCompleted(Me, New GetContactTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactGroupTypesIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactGroupTypes(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactGroupTypesRequest As GetContactGroupTypesRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetContactGroupTypesResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs"),  _
         System.Xml.Serialization.XmlArrayItemAttribute("ContactGroupTypes", IsNullable:=false)> ContactGroupType()
            ' Returns the ContactGroupTypes items directly as an array rather than inside a
            ' response object.
            Dim results() As Object = Me.Invoke("GetContactGroupTypes", New Object() {GetContactGroupTypesRequest})
            ' Each ContactGroupTypes element becomes one ContactGroupType; the return attributes
            ' map the response element straight onto the array.
            Return CType(results(0),ContactGroupType())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactGroupTypesAsync(ByVal GetContactGroupTypesRequest As GetContactGroupTypesRequest)
            ' Starts GetContactGroupTypes with Nothing as the user state.
            Me.GetContactGroupTypesAsync(GetContactGroupTypesRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactGroupTypesAsync(ByVal GetContactGroupTypesRequest As GetContactGroupTypesRequest, ByVal userState As Object)
            ' Lazily creates the GetContactGroupTypes callback.
            If (Me.GetContactGroupTypesOperationCompleted Is Nothing) Then
                Me.GetContactGroupTypesOperationCompleted = AddressOf Me.OnGetContactGroupTypesOperationCompleted
            End If
            ' Sent with the getContactGroupTypesIn action taken from the synchronous method.
            Me.InvokeAsync("GetContactGroupTypes", New Object() {GetContactGroupTypesRequest}, Me.GetContactGroupTypesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetContactGroupTypes.
        ''' </summary>
        Private Sub OnGetContactGroupTypesOperationCompleted(ByVal arg As Object)
            ' The result is discarded without a subscriber.
            If (Not (Me.GetContactGroupTypesCompletedEvent) Is Nothing) Then
                ' Same cast of the base class's argument as in the other handlers.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the ContactGroupType array itself, matching the synchronous
                ' method.
                RaiseEvent GetContactGroupTypesCompleted(Me, New GetContactGroupTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getContactGroupTypeIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetContactGroupType(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetContactGroupTypeRequest As GetContactGroupTypeRequest) As <System.Xml.Serialization.XmlElementAttribute("GetContactGroupTypeResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetContactGroupTypeResponse
            ' Sent with the getContactGroupTypeIn action. It returns a response object, unlike
            ' GetContactGroupTypes.
            Dim results() As Object = Me.Invoke("GetContactGroupType", New Object() {GetContactGroupTypeRequest})
            ' Returns the single GetContactGroupTypeResponse; Nothing passes through the cast.
            Return CType(results(0),GetContactGroupTypeResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContactGroupTypeAsync(ByVal GetContactGroupTypeRequest As GetContactGroupTypeRequest)
            ' No state object is passed.
            Me.GetContactGroupTypeAsync(GetContactGroupTypeRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContactGroupTypeAsync(ByVal GetContactGroupTypeRequest As GetContactGroupTypeRequest, ByVal userState As Object)
            ' Built on first use.
            If (Me.GetContactGroupTypeOperationCompleted Is Nothing) Then
                Me.GetContactGroupTypeOperationCompleted = AddressOf Me.OnGetContactGroupTypeOperationCompleted
            End If
            ' Singular operation name, separate from GetContactGroupTypes.
            Me.InvokeAsync("GetContactGroupType", New Object() {GetContactGroupTypeRequest}, Me.GetContactGroupTypeOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetContactGroupType.
        ''' </summary>
        Private Sub OnGetContactGroupTypeOperationCompleted(ByVal arg As Object)
            ' Ignored when no handler is attached.
            If (Not (Me.GetContactGroupTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers check Error before using the response.
                RaiseEvent GetContactGroupTypeCompleted(Me, New GetContactGroupTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/contactws:getVersionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetVersion(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> ByVal GetVersionRequest As GetVersionRequest) As <System.Xml.Serialization.XmlElementAttribute("GetVersionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/contactmsgs")> GetVersionResponse
            ' Sent with the getVersionIn action. It carries the authentication header like every
            ' other operation, so the header must be set before this call too.
            Dim results() As Object = Me.Invoke("GetVersion", New Object() {GetVersionRequest})
            ' Returns the GetVersionResponse as deserialized; a SOAP fault, for example a rejected
            ' header, is thrown by Invoke first.
            Return CType(results(0),GetVersionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest)
            ' Starts GetVersion without a user state.
            Me.GetVersionAsync(GetVersionRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest, ByVal userState As Object)
            ' Lazily creates the GetVersion callback.
            If (Me.GetVersionOperationCompleted Is Nothing) Then
                Me.GetVersionOperationCompleted = AddressOf Me.OnGetVersionOperationCompleted
            End If
            ' Carries the authentication header like the synchronous call, because both take it
            ' from the same method's SoapHeader attribute.
            Me.InvokeAsync("GetVersion", New Object() {GetVersionRequest}, Me.GetVersionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for GetVersion.
        ''' </summary>
        Private Sub OnGetVersionOperationCompleted(ByVal arg As Object)
            ' Without a subscriber the version reply is discarded.
            If (Not (Me.GetVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error holds any failure, including a fault raised by the service for the header.
                RaiseEvent GetVersionCompleted(Me, New GetVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Cancels the pending call that was started with this same user state object; its
            ' completed event then reports Cancelled.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides whether a URL counts as a local development service, which the constructor and
        ''' the Url setter use to switch default credentials on or off. The test uses only the host
        ''' name and the port number.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A missing URL is reported as remote without being parsed. This lets the Url setter
            ' test the previous base URL before any URL has been set.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Returned for Nothing or String.Empty, so the Url setter's test of the previous
                ' URL works before any URL exists.
                Return false
            End If
            ' The Uri constructor throws UriFormatException for relative or malformed text. The
            ' constructor of this class passes the configured URL here, so a bad setting makes
            ' construction itself throw.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            ' Any other host, or localhost on a port below 1024, counts as remote.
            Return false
        End Function
    End Class
    
End Namespace
