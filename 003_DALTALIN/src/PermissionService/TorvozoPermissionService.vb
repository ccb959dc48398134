Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace PermissionService
    
    ''' <summary>
    ''' Client proxy for the permission service. Each operation has a blocking method, two Async
    ''' overloads and a Completed event, and all of them share this instance's URL, credentials and
    ''' authentication header. SOAP actions live in the permissionws namespace, while request and
    ''' response bodies live in permmsgs; both must match the service description. The XmlInclude
    ''' entry makes BaseAttribute known to the serializer, so an instance of it can be written where
    ''' a more general type is declared, tagged with xsi:type. DebuggerStepThrough keeps the
    ''' debugger from stepping into these members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Torvozo.PermissionService", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permissionws"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseAttribute))>  _
    Public Class TorvozoPermissionService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds whatever header object the caller assigned. Nothing here fills it in. Each call
        ''' serializes the value held at the moment the call is made, so changing it affects every
        ''' later call on this instance, synchronous or asynchronous.
        ''' </summary>
        Private authenticationHeaderValueField As AuthenticationHeader
        
        ''' <summary>
        ''' One completion callback per operation. Each stays Nothing until its operation is first
        ''' started asynchronously, and is then cached and reused for every later call of that
        ''' operation.
        ''' </summary>
        Private CreateIdentificationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is bound to OnCreatePermissionOperationCompleted by the two-argument
        ''' CreatePermissionAsync. The one-argument overload reaches it only by forwarding there.
        ''' </summary>
        Private CreatePermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Only the two-argument CreatePermissionForReservedTicketAsync writes this, the first time
        ''' it runs. Every later call of that overload reads it back as the callback handed to
        ''' InvokeAsync.
        ''' </summary>
        Private CreatePermissionForReservedTicketOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for CommitTicketProductionAsync. Blocking CommitTicketProduction
        ''' calls never touch it, so it stays Nothing if only the blocking method is used.
        ''' </summary>
        Private CommitTicketProductionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' The same delegate object is passed to every GetPermissionsAsync call, so the completion
        ''' handler can tell those calls apart only by their userState.
        ''' </summary>
        Private GetPermissionsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is set lazily by GetCancelationDataAsync and points at
        ''' OnGetCancelationDataOperationCompleted, which turns the base class result into
        ''' GetCancelationDataCompleted.
        ''' </summary>
        Private GetCancelationDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is cached for GetPermissionHistoryAsync. Once set it is never cleared, so it lives
        ''' as long as this proxy instance.
        ''' </summary>
        Private GetPermissionHistoryOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the completion route for GetPermissionInfoAsync: InvokeAsync calls it, and it
        ''' forwards to the GetPermissionInfoCompleted event.
        ''' </summary>
        Private GetPermissionInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is created on the first GetPermissionLifeCycleAsync call and reused afterwards. It
        ''' is not shared with any other operation.
        ''' </summary>
        Private GetPermissionLifeCycleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is bound to OnGetIdentificationInfoOperationCompleted. It is written only inside
        ''' the two-argument GetIdentificationInfoAsync.
        ''' </summary>
        Private GetIdentificationInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for BlockPermissionAsync. It is kept apart from UnblockPermission's
        ''' field, so each operation raises only its own Completed event.
        ''' </summary>
        Private BlockPermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the callback for UnblockPermissionAsync, set on that method's first asynchronous
        ''' use and reused for later calls.
        ''' </summary>
        Private UnblockPermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is cached for RevokePermissionAsync and handed to InvokeAsync along with the
        ''' caller's userState on every call.
        ''' </summary>
        Private RevokePermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the UpdatePermissionAsync callback. It is separate from the bulk variant below,
        ''' so the two operations report through different events.
        ''' </summary>
        Private UpdatePermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the BulkUpdatePermissionAsync callback, bound to
        ''' OnBulkUpdatePermissionOperationCompleted on first use.
        ''' </summary>
        Private BulkUpdatePermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is the RecycleIdentificationAsync callback. It is keyed by method name, not by the
        ''' differing SOAP action, like every other InvokeAsync call here.
        ''' </summary>
        Private RecycleIdentificationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' This is cached for GetVersionAsync, and it stays Nothing until the version is first
        ''' requested asynchronously.
        ''' </summary>
        Private GetVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True when the caller set UseDefaultCredentials, or when the initial URL is not a local
        ''' endpoint. The Url setter may switch default credentials off only while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from application settings. For a local endpoint (localhost on port
        ''' 1024 or above), the current user's Windows credentials are sent by default, and that
        ''' choice is recorded as implicit. Pointing Url elsewhere later then withdraws them. For
        ''' any other endpoint the choice is recorded as explicit, so later Url changes never alter
        ''' UseDefaultCredentials.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first, so the base Url and credential properties exist
            ' before the settings value is assigned on the next line.
            MyBase.New
            ' This assigns through the shadowed Url setter rather than MyBase.Url, so the
            ' credential reset test runs here too. Because useDefaultCredentialsSetExplicitly is
            ' still False at this point, the reset can only fire if the base class already held a
            ' local address and the settings value is not local.
            Me.Url = Global.DALTALIN.My.MySettings.Default.DALTALIN_PermissionService_Torvozo_PermissionService
            ' The settings value must be an absolute URI. Otherwise New Uri inside
            ' IsLocalFileSystemWebService throws and construction fails.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This goes through the shadowed property, which marks the choice as explicit, so
                ' the next line must follow it to clear that mark. If the two lines were swapped,
                ' the flag would end True, and a later move to a remote Url would keep sending
                ' Windows credentials.
                Me.UseDefaultCredentials = true
                ' Example: settings give localhost on port 8080, and Url is later set to a remote
                ' host. The setter sees an old local address, a False flag and a new non-local
                ' address, so it sets base UseDefaultCredentials to False.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' The flag is True from here on, so the reset test in the Url setter never passes
                ' for this instance. UseDefaultCredentials keeps the base default unless the
                ' caller assigns it.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' The SoapHeader attributes on every operation name this property as a string, so renaming
        ''' it without updating them makes the calls fail.
        ''' </summary>
        Public Property AuthenticationHeaderValue() As AuthenticationHeader
            Get
                ' The base class reads this through the name given in each SoapHeader attribute
                ' whenever it builds a request, so its value is taken per call rather than once at
                ' construction.
                Return Me.authenticationHeaderValueField
            End Get
            Set
                ' Any value, including Nothing, is stored as given. Nothing here checks or copies
                ' it.
                Me.authenticationHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This property shadows the base one rather than overriding it. Code that holds the proxy
        ''' through a base-class reference sets MyBase.Url directly and skips the credential logic
        ''' below.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' This returns the base value unchanged. The shadow adds behaviour only on
                ' assignment.
                Return MyBase.Url
            End Get
            Set
                ' Tests the old address still held in MyBase.Url, so this check must come before
                ' the assignment below. In the other order it would test the new address twice and
                ' never reset anything. Moving from one local endpoint to another keeps the
                ' credentials.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly, so useDefaultCredentialsSetExplicitly
                    ' stays False. Going through Me.UseDefaultCredentials would mark the choice as
                    ' explicit.
                    MyBase.UseDefaultCredentials = false
                End If
                ' A non-empty value that is not an absolute URI is still stored. The next Url
                ' assignment then throws, because the check above parses the old address with New
                ' Uri.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base property only to record that the caller decided. After any assignment,
        ''' even of the current value, the Url setter no longer changes credentials.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' This reads the base value. The flag plays no part in the getter.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The same shadowing caveat as for Url applies: assigning through a base-class
                ' reference changes the credentials without setting the flag, so a later Url
                ' change may still reset them.
                MyBase.UseDefaultCredentials = value
                ' Set after the base value so the record always follows an assignment that
                ' actually took place.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised once per completed CreateIdentificationAsync call, and only if a handler is
        ''' attached when the call completes. The event arguments carry the response, any error, the
        ''' cancellation flag and the userState passed in.
        ''' </summary>
        Public Event CreateIdentificationCompleted As CreateIdentificationCompletedEventHandler
        
        ''' <summary>
        ''' Only OnCreatePermissionOperationCompleted raises this, so only CreatePermissionAsync
        ''' calls lead here. Blocking CreatePermission returns its result or throws instead.
        ''' </summary>
        Public Event CreatePermissionCompleted As CreatePermissionCompletedEventHandler
        
        ''' <summary>
        ''' This reports the end of a CreatePermissionForReservedTicketAsync call. The outcome is
        ''' lost if no handler is attached when that call finishes.
        ''' </summary>
        Public Event CreatePermissionForReservedTicketCompleted As CreatePermissionForReservedTicketCompletedEventHandler
        
        ''' <summary>
        ''' This is raised once per completed, failed or cancelled CommitTicketProductionAsync call
        ''' that finds a handler attached.
        ''' </summary>
        Public Event CommitTicketProductionCompleted As CommitTicketProductionCompletedEventHandler
        
        ''' <summary>
        ''' This carries the GetPermissionsAsync result. A handler should check Error and Cancelled
        ''' before using the response.
        ''' </summary>
        Public Event GetPermissionsCompleted As GetPermissionsCompletedEventHandler
        
        ''' <summary>
        ''' This is raised by OnGetCancelationDataOperationCompleted and never by the blocking
        ''' GetCancelationData.
        ''' </summary>
        Public Event GetCancelationDataCompleted As GetCancelationDataCompletedEventHandler
        
        ''' <summary>
        ''' This is the event for GetPermissionHistoryAsync. Its arguments return the caller's
        ''' userState unchanged.
        ''' </summary>
        Public Event GetPermissionHistoryCompleted As GetPermissionHistoryCompletedEventHandler
        
        ''' <summary>
        ''' This is raised after GetPermissionInfoAsync completes, on the context the base class
        ''' captured when the call started.
        ''' </summary>
        Public Event GetPermissionInfoCompleted As GetPermissionInfoCompletedEventHandler
        
        ''' <summary>
        ''' This reports GetPermissionLifeCycleAsync outcomes, including faults, which arrive in
        ''' Error instead of being thrown.
        ''' </summary>
        Public Event GetPermissionLifeCycleCompleted As GetPermissionLifeCycleCompletedEventHandler
        
        ''' <summary>
        ''' This is the completion event for GetIdentificationInfoAsync. Handlers attached after the
        ''' call finishes miss it.
        ''' </summary>
        Public Event GetIdentificationInfoCompleted As GetIdentificationInfoCompletedEventHandler
        
        ''' <summary>
        ''' This is raised when a BlockPermissionAsync call ends. It is separate from
        ''' UnblockPermissionCompleted, so each handler sees only its own operation.
        ''' </summary>
        Public Event BlockPermissionCompleted As BlockPermissionCompletedEventHandler
        
        ''' <summary>
        ''' This is raised when an UnblockPermissionAsync call ends, carrying the response or the
        ''' error.
        ''' </summary>
        Public Event UnblockPermissionCompleted As UnblockPermissionCompletedEventHandler
        
        ''' <summary>
        ''' This reports RevokePermissionAsync outcomes. A call cancelled through CancelAsync also
        ''' ends here, with Cancelled set.
        ''' </summary>
        Public Event RevokePermissionCompleted As RevokePermissionCompletedEventHandler
        
        ''' <summary>
        ''' This is raised for single UpdatePermissionAsync calls only. Bulk updates report through
        ''' BulkUpdatePermissionCompleted.
        ''' </summary>
        Public Event UpdatePermissionCompleted As UpdatePermissionCompletedEventHandler
        
        ''' <summary>
        ''' This is raised once per BulkUpdatePermissionAsync call, however many updates the request
        ''' carried.
        ''' </summary>
        Public Event BulkUpdatePermissionCompleted As BulkUpdatePermissionCompletedEventHandler
        
        ''' <summary>
        ''' This is the completion event for RecycleIdentificationAsync.
        ''' </summary>
        Public Event RecycleIdentificationCompleted As RecycleIdentificationCompletedEventHandler
        
        ''' <summary>
        ''' This is raised when GetVersionAsync completes. The version travels in the response
        ''' inside the event arguments.
        ''' </summary>
        Public Event GetVersionCompleted As GetVersionCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call. With Bare parameter style, the request object itself becomes the SOAP
        ''' body element in the permmsgs namespace. The reply is read from the
        ''' CreateIdentificationResponse element in the same namespace. The authentication header is
        ''' attached because of the SoapHeader attribute.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:createIdentificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreateIdentification(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal CreateIdentificationRequest As CreateIdentificationRequest) As <System.Xml.Serialization.XmlElementAttribute("CreateIdentificationResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> CreateIdentificationResponse
            ' The string names this method. The base class uses it to find the attributes above,
            ' so it must stay equal to the function's name. Transport errors and SOAP faults are
            ' thrown from here, faults as SoapException.
            Dim results() As Object = Me.Invoke("CreateIdentification", New Object() {CreateIdentificationRequest})
            ' Bare style with a single return value, so the deserialized response is always
            ' element 0.
            Return CType(results(0),CreateIdentificationResponse)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as state, so this call cannot be told apart from others in the event
        ''' handler or singled out by CancelAsync.
        ''' </summary>
        Public Overloads Sub CreateIdentificationAsync(ByVal CreateIdentificationRequest As CreateIdentificationRequest)
            ' This forwards to the two-argument overload below, which does all the work. This
            ' overload adds no behaviour of its own.
            Me.CreateIdentificationAsync(CreateIdentificationRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. The base class captures the synchronization context current at this
        ''' call and posts completion through it, so with a UI context the Completed event runs on
        ''' the UI thread. userState comes back in the event arguments and is the key CancelAsync
        ''' uses.
        ''' </summary>
        Public Overloads Sub CreateIdentificationAsync(ByVal CreateIdentificationRequest As CreateIdentificationRequest, ByVal userState As Object)
            ' The delegate is created on the first asynchronous CreateIdentification call only.
            ' Later calls find it set and pass the same object to InvokeAsync.
            If (Me.CreateIdentificationOperationCompleted Is Nothing) Then
                ' This is bound to the private handler further down, which the base class calls
                ' with an InvokeCompletedEventArgs passed as Object.
                Me.CreateIdentificationOperationCompleted = AddressOf Me.OnCreateIdentificationOperationCompleted
            End If
            ' Names the blocking method, so the asynchronous call uses that method's SOAP action,
            ' namespaces and header.
            Me.InvokeAsync("CreateIdentification", New Object() {CreateIdentificationRequest}, Me.CreateIdentificationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs for every CreateIdentificationAsync call that completes, fails or is cancelled.
        ''' With no handler attached, the outcome, including any error, is discarded without notice.
        ''' </summary>
        Private Sub OnCreateIdentificationOperationCompleted(ByVal arg As Object)
            ' CreateIdentificationCompletedEvent is the delegate field VB declares for the event.
            ' It is Nothing when no handler is attached.
            If (Not (Me.CreateIdentificationCompletedEvent) Is Nothing) Then
                ' Results holds the deserialized response array. It is meaningful only when Error
                ' is Nothing and Cancelled is False.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Me is passed as sender, so one handler shared by several proxy instances can
                ' tell which of them finished.
                RaiseEvent CreateIdentificationCompleted(Me, New CreateIdentificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This has the same shape as CreateIdentification: a Bare literal body with the request
        ''' element in permmsgs, a reply read from CreatePermissionResponse, and the authentication
        ''' header attached.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:createPermissionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreatePermission(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal CreatePermissionRequest As CreatePermissionRequest) As <System.Xml.Serialization.XmlElementAttribute("CreatePermissionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> CreatePermissionResponse
            ' The string must match this function's name, or the base class cannot find the
            ' attributes above and the call fails.
            Dim results() As Object = Me.Invoke("CreatePermission", New Object() {CreatePermissionRequest})
            ' The response element is declared as CreatePermissionResponse, so the cast only
            ' states the type already read. No conversion takes place.
            Return CType(results(0),CreatePermissionResponse)
        End Function
        
        Public Overloads Sub CreatePermissionAsync(ByVal CreatePermissionRequest As CreatePermissionRequest)
            ' With Nothing as state, this call cannot be cancelled on its own through CancelAsync.
            Me.CreatePermissionAsync(CreatePermissionRequest, Nothing)
        End Sub
        
        Public Overloads Sub CreatePermissionAsync(ByVal CreatePermissionRequest As CreatePermissionRequest, ByVal userState As Object)
            ' This is the lazy creation of the cached callback, done once per instance for this
            ' operation.
            If (Me.CreatePermissionOperationCompleted Is Nothing) Then
                Me.CreatePermissionOperationCompleted = AddressOf Me.OnCreatePermissionOperationCompleted
            End If
            ' The request is wrapped in a one-element array, because the method has exactly one
            ' Bare parameter.
            Me.InvokeAsync("CreatePermission", New Object() {CreatePermissionRequest}, Me.CreatePermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreatePermissionOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result of this call is dropped, including any fault
            ' the service returned.
            If (Not (Me.CreatePermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The wrapper copies all four values from the base arguments, so userState
                ' round-trips unchanged to the handler.
                RaiseEvent CreatePermissionCompleted(Me, New CreatePermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action string is split only for line length. The joined string is what is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:createPermissionForRese"& _ 
            "rvedTicketIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreatePermissionForReservedTicket(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal CreatePermissionForReservedTicketRequest As CreatePermissionForReservedTicketRequest) As <System.Xml.Serialization.XmlElementAttribute("CreatePermissionForReservedTicketResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> CreatePermissionForReservedTicketResponse
            ' The request object becomes the whole SOAP body. Whatever it holds is sent as
            ' serialized, with no checks here.
            Dim results() As Object = Me.Invoke("CreatePermissionForReservedTicket", New Object() {CreatePermissionForReservedTicketRequest})
            ' Element 0 is the only result in this Bare single-return call.
            Return CType(results(0),CreatePermissionForReservedTicketResponse)
        End Function
        
        Public Overloads Sub CreatePermissionForReservedTicketAsync(ByVal CreatePermissionForReservedTicketRequest As CreatePermissionForReservedTicketRequest)
            ' This forwards with Nothing as state. Use the other overload when the call must be
            ' cancellable or identifiable.
            Me.CreatePermissionForReservedTicketAsync(CreatePermissionForReservedTicketRequest, Nothing)
        End Sub
        
        Public Overloads Sub CreatePermissionForReservedTicketAsync(ByVal CreatePermissionForReservedTicketRequest As CreatePermissionForReservedTicketRequest, ByVal userState As Object)
            If (Me.CreatePermissionForReservedTicketOperationCompleted Is Nothing) Then
                ' This runs only when the field is still Nothing, so the first asynchronous call
                ' of this operation pays for the delegate.
                Me.CreatePermissionForReservedTicketOperationCompleted = AddressOf Me.OnCreatePermissionForReservedTicketOperationCompleted
            End If
            ' The name passed here selects the blocking method's SOAP action and namespaces for
            ' the asynchronous request as well.
            Me.InvokeAsync("CreatePermissionForReservedTicket", New Object() {CreatePermissionForReservedTicketRequest}, Me.CreatePermissionForReservedTicketOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreatePermissionForReservedTicketOperationCompleted(ByVal arg As Object)
            ' The check keeps RaiseEvent from running with no subscribers. It also means the
            ' result has nowhere to go.
            If (Not (Me.CreatePermissionForReservedTicketCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This raises CreatePermissionForReservedTicketCompleted with the response, the
                ' error, the cancellation flag and the state from this call.
                RaiseEvent CreatePermissionForReservedTicketCompleted(Me, New CreatePermissionForReservedTicketCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The trailing empty piece adds nothing. The action ends in commitTicketProductionIn.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:commitTicketProductionIn"& _ 
            "", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CommitTicketProduction(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal CommitTicketProductionRequest As CommitTicketProductionRequest) As <System.Xml.Serialization.XmlElementAttribute("CommitTicketProductionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> CommitTicketProductionResponse
            ' Faults from the service come out of Invoke as SoapException, and transport failures
            ' as their own exceptions. Neither is caught here.
            Dim results() As Object = Me.Invoke("CommitTicketProduction", New Object() {CommitTicketProductionRequest})
            ' This returns the single deserialized reply of type CommitTicketProductionResponse.
            Return CType(results(0),CommitTicketProductionResponse)
        End Function
        
        Public Overloads Sub CommitTicketProductionAsync(ByVal CommitTicketProductionRequest As CommitTicketProductionRequest)
            ' This is the stateless overload. Its completion arrives with UserState Nothing.
            Me.CommitTicketProductionAsync(CommitTicketProductionRequest, Nothing)
        End Sub
        
        Public Overloads Sub CommitTicketProductionAsync(ByVal CommitTicketProductionRequest As CommitTicketProductionRequest, ByVal userState As Object)
            If (Me.CommitTicketProductionOperationCompleted Is Nothing) Then
                Me.CommitTicketProductionOperationCompleted = AddressOf Me.OnCommitTicketProductionOperationCompleted
            End If
            ' This returns at once. The outcome is delivered only through
            ' CommitTicketProductionCompleted.
            Me.InvokeAsync("CommitTicketProduction", New Object() {CommitTicketProductionRequest}, Me.CommitTicketProductionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCommitTicketProductionOperationCompleted(ByVal arg As Object)
            ' The event's delegate field is Nothing when no handler is attached, so this branch is
            ' skipped silently.
            If (Not (Me.CommitTicketProductionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The arguments are rewrapped in the operation's own type so handlers receive a
                ' typed response.
                RaiseEvent CommitTicketProductionCompleted(Me, New CommitTicketProductionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:getPermissionsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPermissions(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal GetPermissionsRequest As GetPermissionsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPermissionsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> GetPermissionsResponse
            ' This blocks until the reply arrives or the base class timeout ends the call with an
            ' exception.
            Dim results() As Object = Me.Invoke("GetPermissions", New Object() {GetPermissionsRequest})
            ' The reply element is GetPermissionsResponse in the permmsgs namespace.
            Return CType(results(0),GetPermissionsResponse)
        End Function
        
        Public Overloads Sub GetPermissionsAsync(ByVal GetPermissionsRequest As GetPermissionsRequest)
            Me.GetPermissionsAsync(GetPermissionsRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetPermissionsAsync(ByVal GetPermissionsRequest As GetPermissionsRequest, ByVal userState As Object)
            ' This is the first-call initialisation of the callback shared by all
            ' GetPermissionsAsync calls on this instance.
            If (Me.GetPermissionsOperationCompleted Is Nothing) Then
                Me.GetPermissionsOperationCompleted = AddressOf Me.OnGetPermissionsOperationCompleted
            End If
            ' userState travels with the request inside the base class and returns in the
            ' completion arguments.
            Me.InvokeAsync("GetPermissions", New Object() {GetPermissionsRequest}, Me.GetPermissionsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPermissionsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPermissionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This raises GetPermissionsCompleted with this proxy as sender.
                RaiseEvent GetPermissionsCompleted(Me, New GetPermissionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:getCancelationDataIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetCancelationData(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal GetCancelationDataRequest As GetCancelationDataRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCancelationDataResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> GetCancelationDataResponse
            ' The action ending in getCancelationDataIn is taken from the attribute above. The
            ' string here only finds the method.
            Dim results() As Object = Me.Invoke("GetCancelationData", New Object() {GetCancelationDataRequest})
            ' The cast matches the declared return element GetCancelationDataResponse.
            Return CType(results(0),GetCancelationDataResponse)
        End Function
        
        Public Overloads Sub GetCancelationDataAsync(ByVal GetCancelationDataRequest As GetCancelationDataRequest)
            ' This forwards with no state to the overload that does the work.
            Me.GetCancelationDataAsync(GetCancelationDataRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetCancelationDataAsync(ByVal GetCancelationDataRequest As GetCancelationDataRequest, ByVal userState As Object)
            If (Me.GetCancelationDataOperationCompleted Is Nothing) Then
                Me.GetCancelationDataOperationCompleted = AddressOf Me.OnGetCancelationDataOperationCompleted
            End If
            ' A second call with the same userState while the first is pending belongs to the base
            ' class to accept or reject; nothing here checks for duplicates.
            Me.InvokeAsync("GetCancelationData", New Object() {GetCancelationDataRequest}, Me.GetCancelationDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCancelationDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCancelationDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed through unchanged.
                RaiseEvent GetCancelationDataCompleted(Me, New GetCancelationDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:getPermissionHistoryIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPermissionHistory(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal GetPermissionHistoryRequest As GetPermissionHistoryRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPermissionHistoryResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> GetPermissionHistoryResponse
            ' This is the same Invoke path as the other operations: one request element out, one
            ' response element back.
            Dim results() As Object = Me.Invoke("GetPermissionHistory", New Object() {GetPermissionHistoryRequest})
            ' This returns GetPermissionHistoryResponse from element 0.
            Return CType(results(0),GetPermissionHistoryResponse)
        End Function
        
        Public Overloads Sub GetPermissionHistoryAsync(ByVal GetPermissionHistoryRequest As GetPermissionHistoryRequest)
            Me.GetPermissionHistoryAsync(GetPermissionHistoryRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetPermissionHistoryAsync(ByVal GetPermissionHistoryRequest As GetPermissionHistoryRequest, ByVal userState As Object)
            If (Me.GetPermissionHistoryOperationCompleted Is Nothing) Then
                ' Once this runs, the callback stays set for the life of the instance.
                Me.GetPermissionHistoryOperationCompleted = AddressOf Me.OnGetPermissionHistoryOperationCompleted
            End If
            ' This starts the request and returns without waiting. The handler below runs on
            ' completion.
            Me.InvokeAsync("GetPermissionHistory", New Object() {GetPermissionHistoryRequest}, Me.GetPermissionHistoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPermissionHistoryOperationCompleted(ByVal arg As Object)
            ' This is skipped when no handler is attached, which silently drops the result and any
            ' error.
            If (Not (Me.GetPermissionHistoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This delivers the history response to subscribers together with the caller's
                ' state.
                RaiseEvent GetPermissionHistoryCompleted(Me, New GetPermissionHistoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:getPermissionInfoIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPermissionInfo(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal GetPermissionInfoRequest As GetPermissionInfoRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPermissionInfoResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> GetPermissionInfoResponse
            ' This sends GetPermissionInfoRequest as the whole body, with the authentication
            ' header from the current property value.
            Dim results() As Object = Me.Invoke("GetPermissionInfo", New Object() {GetPermissionInfoRequest})
            ' Element 0 holds the GetPermissionInfoResponse read from the reply.
            Return CType(results(0),GetPermissionInfoResponse)
        End Function
        
        Public Overloads Sub GetPermissionInfoAsync(ByVal GetPermissionInfoRequest As GetPermissionInfoRequest)
            Me.GetPermissionInfoAsync(GetPermissionInfoRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetPermissionInfoAsync(ByVal GetPermissionInfoRequest As GetPermissionInfoRequest, ByVal userState As Object)
            If (Me.GetPermissionInfoOperationCompleted Is Nothing) Then
                ' This binds the private completion handler once for all later
                ' GetPermissionInfoAsync calls.
                Me.GetPermissionInfoOperationCompleted = AddressOf Me.OnGetPermissionInfoOperationCompleted
            End If
            ' The completion is posted through the context captured at this call.
            Me.InvokeAsync("GetPermissionInfo", New Object() {GetPermissionInfoRequest}, Me.GetPermissionInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPermissionInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPermissionInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This raises the typed event so handlers can read a GetPermissionInfoResponse.
                RaiseEvent GetPermissionInfoCompleted(Me, New GetPermissionInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' As above, the trailing empty piece adds nothing to the action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:getPermissionLifeCycleIn"& _ 
            "", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPermissionLifeCycle(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal GetPermissionLifeCycleRequest As GetPermissionLifeCycleRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPermissionLifeCycleResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> GetPermissionLifeCycleResponse
            ' The method name passed here is GetPermissionLifeCycle, which matches this function.
            Dim results() As Object = Me.Invoke("GetPermissionLifeCycle", New Object() {GetPermissionLifeCycleRequest})
            ' This casts the single result to GetPermissionLifeCycleResponse.
            Return CType(results(0),GetPermissionLifeCycleResponse)
        End Function
        
        Public Overloads Sub GetPermissionLifeCycleAsync(ByVal GetPermissionLifeCycleRequest As GetPermissionLifeCycleRequest)
            Me.GetPermissionLifeCycleAsync(GetPermissionLifeCycleRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetPermissionLifeCycleAsync(ByVal GetPermissionLifeCycleRequest As GetPermissionLifeCycleRequest, ByVal userState As Object)
            If (Me.GetPermissionLifeCycleOperationCompleted Is Nothing) Then
                Me.GetPermissionLifeCycleOperationCompleted = AddressOf Me.OnGetPermissionLifeCycleOperationCompleted
            End If
            ' This returns immediately. The life-cycle data arrives only through
            ' GetPermissionLifeCycleCompleted.
            Me.InvokeAsync("GetPermissionLifeCycle", New Object() {GetPermissionLifeCycleRequest}, Me.GetPermissionLifeCycleOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPermissionLifeCycleOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPermissionLifeCycleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The base arguments are wrapped in the operation-specific type before raising.
                RaiseEvent GetPermissionLifeCycleCompleted(Me, New GetPermissionLifeCycleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:getIdentificationInfoIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetIdentificationInfo(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal GetIdentificationInfoRequest As GetIdentificationInfoRequest) As <System.Xml.Serialization.XmlElementAttribute("GetIdentificationInfoResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> GetIdentificationInfoResponse
            ' As with every operation here, a SOAP fault surfaces as an exception from this line.
            Dim results() As Object = Me.Invoke("GetIdentificationInfo", New Object() {GetIdentificationInfoRequest})
            ' This returns the deserialized GetIdentificationInfoResponse.
            Return CType(results(0),GetIdentificationInfoResponse)
        End Function
        
        Public Overloads Sub GetIdentificationInfoAsync(ByVal GetIdentificationInfoRequest As GetIdentificationInfoRequest)
            Me.GetIdentificationInfoAsync(GetIdentificationInfoRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetIdentificationInfoAsync(ByVal GetIdentificationInfoRequest As GetIdentificationInfoRequest, ByVal userState As Object)
            If (Me.GetIdentificationInfoOperationCompleted Is Nothing) Then
                Me.GetIdentificationInfoOperationCompleted = AddressOf Me.OnGetIdentificationInfoOperationCompleted
            End If
            ' The same cached callback serves every GetIdentificationInfoAsync call.
            Me.InvokeAsync("GetIdentificationInfo", New Object() {GetIdentificationInfoRequest}, Me.GetIdentificationInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetIdentificationInfoOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetIdentificationInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This raises GetIdentificationInfoCompleted. Handlers check Error before reading
                ' the response.
                RaiseEvent GetIdentificationInfoCompleted(Me, New GetIdentificationInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:blockPermissionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function BlockPermission(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal BlockPermissionRequest As BlockPermissionRequest) As <System.Xml.Serialization.XmlElementAttribute("BlockPermissionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> BlockPermissionResponse
            ' Blocking and unblocking are separate SOAP actions with separate request types, and
            ' this call sends only the block request.
            Dim results() As Object = Me.Invoke("BlockPermission", New Object() {BlockPermissionRequest})
            ' This returns the BlockPermissionResponse element from the reply.
            Return CType(results(0),BlockPermissionResponse)
        End Function
        
        Public Overloads Sub BlockPermissionAsync(ByVal BlockPermissionRequest As BlockPermissionRequest)
            Me.BlockPermissionAsync(BlockPermissionRequest, Nothing)
        End Sub
        
        Public Overloads Sub BlockPermissionAsync(ByVal BlockPermissionRequest As BlockPermissionRequest, ByVal userState As Object)
            If (Me.BlockPermissionOperationCompleted Is Nothing) Then
                Me.BlockPermissionOperationCompleted = AddressOf Me.OnBlockPermissionOperationCompleted
            End If
            ' The outcome, success or fault, reaches the caller only through
            ' BlockPermissionCompleted.
            Me.InvokeAsync("BlockPermission", New Object() {BlockPermissionRequest}, Me.BlockPermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnBlockPermissionOperationCompleted(ByVal arg As Object)
            If (Not (Me.BlockPermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Me is the sender, and the userState given to BlockPermissionAsync comes back
                ' unchanged.
                RaiseEvent BlockPermissionCompleted(Me, New BlockPermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:unblockPermissionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UnblockPermission(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal UnblockPermissionRequest As UnblockPermissionRequest) As <System.Xml.Serialization.XmlElementAttribute("UnblockPermissionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> UnblockPermissionResponse
            ' This sends the unblock request with the action ending in unblockPermissionIn.
            Dim results() As Object = Me.Invoke("UnblockPermission", New Object() {UnblockPermissionRequest})
            ' The cast matches the declared UnblockPermissionResponse element.
            Return CType(results(0),UnblockPermissionResponse)
        End Function
        
        Public Overloads Sub UnblockPermissionAsync(ByVal UnblockPermissionRequest As UnblockPermissionRequest)
            Me.UnblockPermissionAsync(UnblockPermissionRequest, Nothing)
        End Sub
        
        Public Overloads Sub UnblockPermissionAsync(ByVal UnblockPermissionRequest As UnblockPermissionRequest, ByVal userState As Object)
            If (Me.UnblockPermissionOperationCompleted Is Nothing) Then
                Me.UnblockPermissionOperationCompleted = AddressOf Me.OnUnblockPermissionOperationCompleted
            End If
            ' This returns at once. Completion goes through OnUnblockPermissionOperationCompleted.
            Me.InvokeAsync("UnblockPermission", New Object() {UnblockPermissionRequest}, Me.UnblockPermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnblockPermissionOperationCompleted(ByVal arg As Object)
            If (Not (Me.UnblockPermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This raises UnblockPermissionCompleted with the base results wrapped.
                RaiseEvent UnblockPermissionCompleted(Me, New UnblockPermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:revokePermissionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RevokePermission(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal RevokePermissionRequest As RevokePermissionRequest) As <System.Xml.Serialization.XmlElementAttribute("RevokePermissionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> RevokePermissionResponse
            ' The revoke request is sent as the entire body. Any failure is thrown from here.
            Dim results() As Object = Me.Invoke("RevokePermission", New Object() {RevokePermissionRequest})
            ' Element 0 is the RevokePermissionResponse.
            Return CType(results(0),RevokePermissionResponse)
        End Function
        
        Public Overloads Sub RevokePermissionAsync(ByVal RevokePermissionRequest As RevokePermissionRequest)
            Me.RevokePermissionAsync(RevokePermissionRequest, Nothing)
        End Sub
        
        Public Overloads Sub RevokePermissionAsync(ByVal RevokePermissionRequest As RevokePermissionRequest, ByVal userState As Object)
            If (Me.RevokePermissionOperationCompleted Is Nothing) Then
                Me.RevokePermissionOperationCompleted = AddressOf Me.OnRevokePermissionOperationCompleted
            End If
            ' Pass a distinct userState if this revoke may need to be cancelled through
            ' CancelAsync.
            Me.InvokeAsync("RevokePermission", New Object() {RevokePermissionRequest}, Me.RevokePermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnRevokePermissionOperationCompleted(ByVal arg As Object)
            If (Not (Me.RevokePermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' A cancelled revoke still arrives here, with Cancelled set and no usable
                ' response.
                RaiseEvent RevokePermissionCompleted(Me, New RevokePermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:updatePermissionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdatePermission(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal UpdatePermissionRequest As UpdatePermissionRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdatePermissionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> UpdatePermissionResponse
            ' This sends a single update per call. The bulk variant below batches many updates
            ' into one request.
            Dim results() As Object = Me.Invoke("UpdatePermission", New Object() {UpdatePermissionRequest})
            ' This returns the UpdatePermissionResponse element.
            Return CType(results(0),UpdatePermissionResponse)
        End Function
        
        Public Overloads Sub UpdatePermissionAsync(ByVal UpdatePermissionRequest As UpdatePermissionRequest)
            Me.UpdatePermissionAsync(UpdatePermissionRequest, Nothing)
        End Sub
        
        Public Overloads Sub UpdatePermissionAsync(ByVal UpdatePermissionRequest As UpdatePermissionRequest, ByVal userState As Object)
            If (Me.UpdatePermissionOperationCompleted Is Nothing) Then
                Me.UpdatePermissionOperationCompleted = AddressOf Me.OnUpdatePermissionOperationCompleted
            End If
            ' This starts the update asynchronously with the cached callback and the caller's
            ' state.
            Me.InvokeAsync("UpdatePermission", New Object() {UpdatePermissionRequest}, Me.UpdatePermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdatePermissionOperationCompleted(ByVal arg As Object)
            If (Not (Me.UpdatePermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This raises UpdatePermissionCompleted for this call's outcome.
                RaiseEvent UpdatePermissionCompleted(Me, New UpdatePermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' All updates travel in one request object and one call. A failure comes back as a single
        ''' exception or a single Error for the whole request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:bulkUpdatePermissionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function BulkUpdatePermission(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal BulkUpdatePermissionRequest As BulkUpdatePermissionRequest) As <System.Xml.Serialization.XmlElementAttribute("BulkUpdatePermissionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> BulkUpdatePermissionResponse
            ' There is no partial result on the client: either the whole reply is returned or an
            ' exception is thrown.
            Dim results() As Object = Me.Invoke("BulkUpdatePermission", New Object() {BulkUpdatePermissionRequest})
            ' The single response element covers the whole batch.
            Return CType(results(0),BulkUpdatePermissionResponse)
        End Function
        
        Public Overloads Sub BulkUpdatePermissionAsync(ByVal BulkUpdatePermissionRequest As BulkUpdatePermissionRequest)
            Me.BulkUpdatePermissionAsync(BulkUpdatePermissionRequest, Nothing)
        End Sub
        
        Public Overloads Sub BulkUpdatePermissionAsync(ByVal BulkUpdatePermissionRequest As BulkUpdatePermissionRequest, ByVal userState As Object)
            If (Me.BulkUpdatePermissionOperationCompleted Is Nothing) Then
                Me.BulkUpdatePermissionOperationCompleted = AddressOf Me.OnBulkUpdatePermissionOperationCompleted
            End If
            ' One asynchronous request carries the whole batch, so one Completed event reports it.
            Me.InvokeAsync("BulkUpdatePermission", New Object() {BulkUpdatePermissionRequest}, Me.BulkUpdatePermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnBulkUpdatePermissionOperationCompleted(ByVal arg As Object)
            If (Not (Me.BulkUpdatePermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error, if set, applies to the whole bulk request, not to individual updates.
                RaiseEvent BulkUpdatePermissionCompleted(Me, New BulkUpdatePermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This SOAP action is getRecycleIdentificationIn and does not follow the method name like
        ''' the other actions do. It is sent exactly as written, so renaming the function leaves it
        ''' unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:getRecycleIdentificationI"& _ 
            "n", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RecycleIdentification(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal RecycleIdentificationRequest As RecycleIdentificationRequest) As <System.Xml.Serialization.XmlElementAttribute("RecycleIdentificationResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> RecycleIdentificationResponse
            ' This string is the method name, not the SOAP action. For this operation the two
            ' differ.
            Dim results() As Object = Me.Invoke("RecycleIdentification", New Object() {RecycleIdentificationRequest})
            ' Element 0 holds the RecycleIdentificationResponse, read from that element name.
            Return CType(results(0),RecycleIdentificationResponse)
        End Function
        
        Public Overloads Sub RecycleIdentificationAsync(ByVal RecycleIdentificationRequest As RecycleIdentificationRequest)
            Me.RecycleIdentificationAsync(RecycleIdentificationRequest, Nothing)
        End Sub
        
        Public Overloads Sub RecycleIdentificationAsync(ByVal RecycleIdentificationRequest As RecycleIdentificationRequest, ByVal userState As Object)
            If (Me.RecycleIdentificationOperationCompleted Is Nothing) Then
                Me.RecycleIdentificationOperationCompleted = AddressOf Me.OnRecycleIdentificationOperationCompleted
            End If
            ' This uses the method name as well, so the asynchronous call also picks up the
            ' getRecycleIdentificationIn action from the blocking method's attribute.
            Me.InvokeAsync("RecycleIdentification", New Object() {RecycleIdentificationRequest}, Me.RecycleIdentificationOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecycleIdentificationOperationCompleted(ByVal arg As Object)
            If (Not (Me.RecycleIdentificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This raises RecycleIdentificationCompleted with the wrapped results.
                RaiseEvent RecycleIdentificationCompleted(Me, New RecycleIdentificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The authentication header is attached here too, so the header must be set even just to
        ''' read the version.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v10/permissionws:getVersionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetVersion(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> ByVal GetVersionRequest As GetVersionRequest) As <System.Xml.Serialization.XmlElementAttribute("GetVersionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v10/permmsgs")> GetVersionResponse
            ' Even this read-only call carries the authentication header and a request object in
            ' the body.
            Dim results() As Object = Me.Invoke("GetVersion", New Object() {GetVersionRequest})
            ' This returns the GetVersionResponse element from the reply.
            Return CType(results(0),GetVersionResponse)
        End Function
        
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest)
            Me.GetVersionAsync(GetVersionRequest, Nothing)
        End Sub
        
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest, ByVal userState As Object)
            If (Me.GetVersionOperationCompleted Is Nothing) Then
                Me.GetVersionOperationCompleted = AddressOf Me.OnGetVersionOperationCompleted
            End If
            ' This starts the version request asynchronously, and the result arrives through
            ' GetVersionCompleted.
            Me.InvokeAsync("GetVersion", New Object() {GetVersionRequest}, Me.GetVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVersionOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' This raises GetVersionCompleted with this proxy as sender and the caller's
                ' state.
                RaiseEvent GetVersionCompleted(Me, New GetVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The base CancelAsync is protected, and this shadow makes it public. It cancels the
        ''' pending call started with the same userState. Calls started through the overloads
        ''' without state pass Nothing and cannot be matched.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' The call goes straight to the base class. This class keeps no list of pending calls,
            ' so all matching by userState happens there.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' A URL counts as a local endpoint only if its host name is localhost and its port is 1024
        ''' or above. Nothing returns False before any parsing.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' This test runs before parsing because New Uri throws on Nothing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' A False result here makes the constructor treat the credential choice as
                ' explicit and keeps the Url setter from resetting anything.
                Return false
            End If
            ' Any other value must be an absolute URI, or New Uri throws UriFormatException.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Both conditions held: the host is localhost in any letter case, on a port of
                ' 1024 or above.
                Return true
            End If
            ' Any other host, or a localhost address on a port below 1024, counts as not local.
            Return false
        End Function
    End Class
    
End Namespace
