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
    ''' Client for the permission service. Each operation comes as a blocking function, two
    ''' asynchronous overloads, a private completion relay and a public Completed event. XmlInclude
    ''' makes BaseAttribute known to the serializer, so it can be written where a more general type
    ''' is declared. DebuggerStepThrough makes the debugger step over these members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Torvozo.PermissionService.v16", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permissionws"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BaseAttribute))>  _
    Public Class TorvozoPermissionServicev16
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Holds the SOAP header value sent with every operation; it stays Nothing until a caller
        ''' sets AuthenticationHeaderValue.
        ''' </summary>
        Private authenticationHeaderValueField As AuthenticationHeader
        
        ''' <summary>
        ''' Completion delegates, one per operation, each filled in on that operation's first
        ''' asynchronous call.
        ''' </summary>
        Private CreateIdentificationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for GenerateGenericIdentification. The two-argument
        ''' GenerateGenericIdentificationAsync points it at
        ''' OnGenerateGenericIdentificationOperationCompleted. It stays Nothing for a client that
        ''' only makes blocking calls.
        ''' </summary>
        Private GenerateGenericIdentificationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for SaveGenericIdentification. Once set by SaveGenericIdentificationAsync, the
        ''' same delegate is handed to InvokeAsync by every later asynchronous call of that
        ''' operation.
        ''' </summary>
        Private SaveGenericIdentificationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for CreatePermission, bound to OnCreatePermissionOperationCompleted by
        ''' CreatePermissionAsync. Blocking CreatePermission calls never read or set it.
        ''' </summary>
        Private CreatePermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for CreatePermissionForReservedTicket. It routes completions only to the
        ''' CreatePermissionForReservedTicketCompleted event, and nothing here resets it once it is
        ''' assigned.
        ''' </summary>
        Private CreatePermissionForReservedTicketOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for CommitTicketProduction, set by the two-argument CommitTicketProductionAsync
        ''' overload.
        ''' </summary>
        Private CommitTicketProductionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for SaveAndCommitPermissionForReservedTicket, the operation that takes an array.
        ''' The delegate carries no request data, so one instance serves calls with any number of
        ''' notifications.
        ''' </summary>
        Private SaveAndCommitPermissionForReservedTicketOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for GetPermissions, bound to OnGetPermissionsOperationCompleted on the first
        ''' GetPermissionsAsync call.
        ''' </summary>
        Private GetPermissionsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for GetCancelationData. The relay it points to raises GetCancelationDataCompleted
        ''' only while a handler is attached.
        ''' </summary>
        Private GetCancelationDataOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for GetPermissionHistory, created lazily inside GetPermissionHistoryAsync.
        ''' </summary>
        Private GetPermissionHistoryOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for GetPermissionInfo. There is one delegate per client instance, shared by all of
        ''' that client's pending GetPermissionInfo calls.
        ''' </summary>
        Private GetPermissionInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for GetPermissionLifeCycle, set by GetPermissionLifeCycleAsync.
        ''' </summary>
        Private GetPermissionLifeCycleOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for GetIdentificationInfo, pointing at OnGetIdentificationInfoOperationCompleted
        ''' once assigned.
        ''' </summary>
        Private GetIdentificationInfoOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for BlockPermission. BlockPermission and UnblockPermission each have their own
        ''' field and relay, so a completion of one never raises the other's event.
        ''' </summary>
        Private BlockPermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for UnblockPermission, set on the first UnblockPermissionAsync call.
        ''' </summary>
        Private UnblockPermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for RevokePermission, created in RevokePermissionAsync.
        ''' </summary>
        Private RevokePermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for UpdatePermission. It is kept apart from the BulkUpdatePermission relay below,
        ''' so each one raises only its own Completed event.
        ''' </summary>
        Private UpdatePermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for BulkUpdatePermission, set in BulkUpdatePermissionAsync.
        ''' </summary>
        Private BulkUpdatePermissionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for RecycleIdentification. Its name follows the function name
        ''' RecycleIdentification, not the getRecycleIdentificationIn SOAP action.
        ''' </summary>
        Private RecycleIdentificationOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for ReplacePermissionIdentifications, set in
        ''' ReplacePermissionIdentificationsAsync.
        ''' </summary>
        Private ReplacePermissionIdentificationsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for GetVersion, bound to OnGetVersionOperationCompleted.
        ''' </summary>
        Private GetVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for CreatePermissionForPendingTicket, set by its two-argument asynchronous
        ''' overload.
        ''' </summary>
        Private CreatePermissionForPendingTicketOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Relay for RemovePermissionOfPendingTicket. With this one, each of the twenty-three
        ''' operations in this class has exactly one relay field.
        ''' </summary>
        Private RemovePermissionOfPendingTicketOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller has set UseDefaultCredentials, or when the constructor started on a
        ''' non-local URL. Only while it is false may a Url change turn default credentials off.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            ' The SoapHttpClientProtocol base is set up before anything below runs. The Url
            ' assignment that follows goes through the shadowed Url setter, where
            ' useDefaultCredentialsSetExplicitly still holds its Boolean default of False. The
            ' setter's credential check therefore runs against whatever URL the base constructor
            ' left in place.
            MyBase.New
            ' The endpoint is read from application settings, so renaming that setting key breaks
            ' construction of every client.
            Me.Url = Global.DALTALIN.My.MySettings.Default.DALTALIN_PermissionService_Torvozo_PermissionService
            ' A client whose configured endpoint is local starts with default credentials on; the
            ' next two lines must stay in this order.
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' This line must come after the one above. The UseDefaultCredentials setter marks
                ' the choice as explicit, and clearing the flag here lets a later move to a remote
                ' URL turn default credentials off again. With the two lines swapped, the flag
                ' stays set and the credentials stay on after such a move.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A client that starts on a non-local URL is treated as explicitly set, so the Url
                ' setter never changes its default credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Every operation names this property in its SoapHeader attribute, matched by string, so
        ''' renaming the property breaks all of them. The value is read at each call, so a change
        ''' applies to every call started after it, blocking or asynchronous.
        ''' </summary>
        Public Property AuthenticationHeaderValue() As AuthenticationHeader
            Get
                ' Nothing is created lazily here, so a caller that wants the header sent must
                ' assign an instance first. Reading the property never builds one.
                Return Me.authenticationHeaderValueField
            End Get
            Set
                ' The value is stored as given, with no check. Assigning Nothing clears the header
                ' for every call started afterwards.
                Me.authenticationHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Url is shadowed, not overridden, so the credential check above runs only when the client
        ''' is used through this class's own type. Setting Url through a SoapHttpClientProtocol
        ''' reference goes straight to the base property and skips the check.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                ' The value is read straight from the base. It is the same whether the client is
                ' seen as this type or as SoapHttpClientProtocol, even though writes through the
                ' two types behave differently.
                Return MyBase.Url
            End Get
            Set
                ' Default credentials are turned off only when three things hold. The old URL is
                ' local (host localhost, port 1024 or above), the credentials were switched on by
                ' the constructor rather than by a caller, and the new URL is not local. Moving
                ' from localhost port 8080 to a remote host drops them; moving from localhost port
                ' 8080 to localhost port 9000 keeps them.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' This writes the base property directly, so
                    ' useDefaultCredentialsSetExplicitly stays false and the choice still counts
                    ' as the constructor's.
                    MyBase.UseDefaultCredentials = false
                End If
                ' The base URL is written only after the check, because the check reads the old
                ' URL from MyBase.Url. Writing first would make the check compare the new URL with
                ' itself. The first and third conditions would then always disagree, and
                ' credentials would never be dropped.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, true or false, counts as the caller's own choice.
        ''' From then on the Url setter leaves default credentials as they are.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                ' The base value is read here, so this also shows a False that the Url setter
                ' wrote through MyBase without going through this property.
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' While this is True, the base protocol sends the default credentials of the
                ' running process with each request.
                MyBase.UseDefaultCredentials = value
                ' The flag is set only after the base assignment, so a throwing assignment leaves
                ' the flag unchanged.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event CreateIdentificationCompleted As CreateIdentificationCompletedEventHandler
        
        '''<remarks/>
        Public Event GenerateGenericIdentificationCompleted As GenerateGenericIdentificationCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveGenericIdentificationCompleted As SaveGenericIdentificationCompletedEventHandler
        
        '''<remarks/>
        Public Event CreatePermissionCompleted As CreatePermissionCompletedEventHandler
        
        '''<remarks/>
        Public Event CreatePermissionForReservedTicketCompleted As CreatePermissionForReservedTicketCompletedEventHandler
        
        '''<remarks/>
        Public Event CommitTicketProductionCompleted As CommitTicketProductionCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveAndCommitPermissionForReservedTicketCompleted As SaveAndCommitPermissionForReservedTicketCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPermissionsCompleted As GetPermissionsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetCancelationDataCompleted As GetCancelationDataCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPermissionHistoryCompleted As GetPermissionHistoryCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPermissionInfoCompleted As GetPermissionInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPermissionLifeCycleCompleted As GetPermissionLifeCycleCompletedEventHandler
        
        '''<remarks/>
        Public Event GetIdentificationInfoCompleted As GetIdentificationInfoCompletedEventHandler
        
        '''<remarks/>
        Public Event BlockPermissionCompleted As BlockPermissionCompletedEventHandler
        
        '''<remarks/>
        Public Event UnblockPermissionCompleted As UnblockPermissionCompletedEventHandler
        
        '''<remarks/>
        Public Event RevokePermissionCompleted As RevokePermissionCompletedEventHandler
        
        '''<remarks/>
        Public Event UpdatePermissionCompleted As UpdatePermissionCompletedEventHandler
        
        '''<remarks/>
        Public Event BulkUpdatePermissionCompleted As BulkUpdatePermissionCompletedEventHandler
        
        '''<remarks/>
        Public Event RecycleIdentificationCompleted As RecycleIdentificationCompletedEventHandler
        
        '''<remarks/>
        Public Event ReplacePermissionIdentificationsCompleted As ReplacePermissionIdentificationsCompletedEventHandler
        
        '''<remarks/>
        Public Event GetVersionCompleted As GetVersionCompletedEventHandler
        
        '''<remarks/>
        Public Event CreatePermissionForPendingTicketCompleted As CreatePermissionForPendingTicketCompletedEventHandler
        
        '''<remarks/>
        Public Event RemovePermissionOfPendingTicketCompleted As RemovePermissionOfPendingTicketCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:createIdentificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreateIdentification(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal CreateIdentificationRequest As CreateIdentificationRequest) As <System.Xml.Serialization.XmlElementAttribute("CreateIdentificationResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> CreateIdentificationResponse
            ' Invoke looks up this method's SOAP metadata by this name, so the string must stay
            ' equal to the function name. With Bare parameter style the request object itself
            ' becomes the body element, and the single response element comes back as results(0).
            ' A SOAP fault from the service is thrown here as SoapException rather than returned.
            Dim results() As Object = Me.Invoke("CreateIdentification", New Object() {CreateIdentificationRequest})
            ' results is the array that Invoke builds from the reply. With one Bare response
            ' element it has a single entry, and CType turns that Object into
            ' CreateIdentificationResponse. If the entry were of another type, CType would throw
            ' InvalidCastException.
            Return CType(results(0),CreateIdentificationResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreateIdentificationAsync(ByVal CreateIdentificationRequest As CreateIdentificationRequest)
            ' This overload starts the call with no user state, so a handler cannot tell
            ' concurrent calls of this operation apart.
            Me.CreateIdentificationAsync(CreateIdentificationRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreateIdentificationAsync(ByVal CreateIdentificationRequest As CreateIdentificationRequest, ByVal userState As Object)
            ' The completion delegate is created on the first asynchronous call and cached in its
            ' field, so later calls reuse one delegate.
            If (Me.CreateIdentificationOperationCompleted Is Nothing) Then
                Me.CreateIdentificationOperationCompleted = AddressOf Me.OnCreateIdentificationOperationCompleted
            End If
            ' InvokeAsync returns at once, and the outcome arrives only through the
            ' CreateIdentificationCompleted event. The event is raised through the synchronization
            ' context that was current when the call started, so a call begun on a UI thread
            ' reports back on that thread.
            Me.InvokeAsync("CreateIdentification", New Object() {CreateIdentificationRequest}, Me.CreateIdentificationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' SendOrPostCallback passes a single Object, so the relay takes arg as Object. It runs
        ''' once for each finished asynchronous CreateIdentification call.
        ''' </summary>
        Private Sub OnCreateIdentificationOperationCompleted(ByVal arg As Object)
            ' With no handler attached, the result is dropped, error included. An asynchronous
            ' call that nobody listens to therefore fails without any sign.
            If (Not (Me.CreateIdentificationCompletedEvent) Is Nothing) Then
                ' The base protocol passes an InvokeCompletedEventArgs as the callback argument,
                ' so this cast recovers it. This relay is private and is reached only through the
                ' cached delegate.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are passed on unchanged. A faulted or
                ' cancelled call still raises the event, with Error or Cancelled set, so handlers
                ' must check those before reading a result.
                RaiseEvent CreateIdentificationCompleted(Me, New CreateIdentificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:generateGenericIdentificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GenerateGenericIdentification(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal GenerateGenericIdentificationRequest As GenerateGenericIdentificationRequest) As <System.Xml.Serialization.XmlElementAttribute("GenerateGenericIdentificationResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> GenerateGenericIdentificationResponse
            ' The name GenerateGenericIdentification selects this method's metadata. The action
            ' sent is therefore generateGenericIdentificationIn, and whatever
            ' AuthenticationHeaderValue holds at this moment goes out as the SOAP header.
            Dim results() As Object = Me.Invoke("GenerateGenericIdentification", New Object() {GenerateGenericIdentificationRequest})
            ' The single deserialized response element is returned, typed as
            ' GenerateGenericIdentificationResponse.
            Return CType(results(0),GenerateGenericIdentificationResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GenerateGenericIdentificationAsync(ByVal GenerateGenericIdentificationRequest As GenerateGenericIdentificationRequest)
            ' Nothing is forwarded as userState, so GenerateGenericIdentificationCompleted
            ' handlers see UserState as Nothing for calls started through this overload.
            Me.GenerateGenericIdentificationAsync(GenerateGenericIdentificationRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GenerateGenericIdentificationAsync(ByVal GenerateGenericIdentificationRequest As GenerateGenericIdentificationRequest, ByVal userState As Object)
            ' The cached relay is still Nothing on a client's first asynchronous
            ' GenerateGenericIdentification call, and it is set only then.
            If (Me.GenerateGenericIdentificationOperationCompleted Is Nothing) Then
                Me.GenerateGenericIdentificationOperationCompleted = AddressOf Me.OnGenerateGenericIdentificationOperationCompleted
            End If
            ' The same name string as the blocking call is used, so both paths share one SOAP
            ' action and one header setup. The method returns before any reply arrives.
            Me.InvokeAsync("GenerateGenericIdentification", New Object() {GenerateGenericIdentificationRequest}, Me.GenerateGenericIdentificationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGenerateGenericIdentificationOperationCompleted(ByVal arg As Object)
            ' Visual Basic generates a hidden backing field for each event, named after the event
            ' with Event appended. That field is Nothing while no handler is attached, and in that
            ' case the completion is dropped.
            If (Not (Me.GenerateGenericIdentificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GenerateGenericIdentificationCompletedEventArgs is built from the four
                ' completion values, and the event is raised with this client as the sender.
                RaiseEvent GenerateGenericIdentificationCompleted(Me, New GenerateGenericIdentificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:saveGenericIdentificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SaveGenericIdentification(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal SaveGenericIdentificationRequest As SaveGenericIdentificationRequest) As <System.Xml.Serialization.XmlElementAttribute("SaveGenericIdentificationResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> SaveGenericIdentificationResponse
            ' The request is sent with the action saveGenericIdentificationIn. The calling thread
            ' stays blocked until the reply has been read or the request fails.
            Dim results() As Object = Me.Invoke("SaveGenericIdentification", New Object() {SaveGenericIdentificationRequest})
            ' The one result entry becomes the SaveGenericIdentificationResponse handed back to
            ' the caller.
            Return CType(results(0),SaveGenericIdentificationResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveGenericIdentificationAsync(ByVal SaveGenericIdentificationRequest As SaveGenericIdentificationRequest)
            ' This is shorthand for the two-argument overload with no user state of its own.
            Me.SaveGenericIdentificationAsync(SaveGenericIdentificationRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveGenericIdentificationAsync(ByVal SaveGenericIdentificationRequest As SaveGenericIdentificationRequest, ByVal userState As Object)
            ' The first asynchronous SaveGenericIdentification call binds
            ' OnSaveGenericIdentificationOperationCompleted. The delegate is then kept for the
            ' life of the client.
            If (Me.SaveGenericIdentificationOperationCompleted Is Nothing) Then
                Me.SaveGenericIdentificationOperationCompleted = AddressOf Me.OnSaveGenericIdentificationOperationCompleted
            End If
            ' The request is started in the background and the method returns at once. A caller
            ' that needs the result must handle SaveGenericIdentificationCompleted.
            Me.InvokeAsync("SaveGenericIdentification", New Object() {SaveGenericIdentificationRequest}, Me.SaveGenericIdentificationOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveGenericIdentificationOperationCompleted(ByVal arg As Object)
            ' The handler check happens only now, at completion. A handler attached after the call
            ' started therefore still receives this event.
            If (Not (Me.SaveGenericIdentificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' SaveGenericIdentificationCompletedEventArgs wraps the completion values, and the
                ' event is raised on the thread that the synchronization context picks for it.
                RaiseEvent SaveGenericIdentificationCompleted(Me, New SaveGenericIdentificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:createPermissionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreatePermission(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal CreatePermissionRequest As CreatePermissionRequest) As <System.Xml.Serialization.XmlElementAttribute("CreatePermissionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> CreatePermissionResponse
            ' Blocking CreatePermission. The request goes out under the action createPermissionIn,
            ' as an element in the permmsgs namespace named by the parameter's XmlElement
            ' attribute.
            Dim results() As Object = Me.Invoke("CreatePermission", New Object() {CreatePermissionRequest})
            ' The only result entry is cast to CreatePermissionResponse.
            Return CType(results(0),CreatePermissionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreatePermissionAsync(ByVal CreatePermissionRequest As CreatePermissionRequest)
            ' CancelAsync finds a call by its userState object. To be able to cancel a
            ' CreatePermission call, start it through the overload below with a userState object
            ' of your own.
            Me.CreatePermissionAsync(CreatePermissionRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreatePermissionAsync(ByVal CreatePermissionRequest As CreatePermissionRequest, ByVal userState As Object)
            ' The relay is created on the first asynchronous CreatePermission call and reused on
            ' every later one.
            If (Me.CreatePermissionOperationCompleted Is Nothing) Then
                Me.CreatePermissionOperationCompleted = AddressOf Me.OnCreatePermissionOperationCompleted
            End If
            ' The argument array holds just the one request object, matching the single Bare
            ' parameter of the blocking CreatePermission.
            Me.InvokeAsync("CreatePermission", New Object() {CreatePermissionRequest}, Me.CreatePermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreatePermissionOperationCompleted(ByVal arg As Object)
            ' The handler list is read when the call completes, so a handler removed before the
            ' reply arrives receives nothing.
            If (Not (Me.CreatePermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' CreatePermissionCompleted is raised with this client as the sender. Handlers
                ' should test Error and Cancelled before using any result.
                RaiseEvent CreatePermissionCompleted(Me, New CreatePermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:createPermissionForReservedTicketIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreatePermissionForReservedTicket(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal CreatePermissionForReservedTicketRequest As CreatePermissionForReservedTicketRequest) As <System.Xml.Serialization.XmlElementAttribute("CreatePermissionForReservedTicketResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> CreatePermissionForReservedTicketResponse
            ' The action is createPermissionForReservedTicketIn. This operation takes a single
            ' request object, unlike SaveAndCommitPermissionForReservedTicket, which takes an
            ' array of notifications.
            Dim results() As Object = Me.Invoke("CreatePermissionForReservedTicket", New Object() {CreatePermissionForReservedTicketRequest})
            ' The reply is returned as CreatePermissionForReservedTicketResponse.
            Return CType(results(0),CreatePermissionForReservedTicketResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreatePermissionForReservedTicketAsync(ByVal CreatePermissionForReservedTicketRequest As CreatePermissionForReservedTicketRequest)
            ' The call is forwarded with a Nothing userState, so concurrent calls started this way
            ' cannot be told apart in the handler.
            Me.CreatePermissionForReservedTicketAsync(CreatePermissionForReservedTicketRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreatePermissionForReservedTicketAsync(ByVal CreatePermissionForReservedTicketRequest As CreatePermissionForReservedTicketRequest, ByVal userState As Object)
            ' The null check keeps the relay from being rebuilt on every call, so all asynchronous
            ' calls of this operation share one delegate.
            If (Me.CreatePermissionForReservedTicketOperationCompleted Is Nothing) Then
                Me.CreatePermissionForReservedTicketOperationCompleted = AddressOf Me.OnCreatePermissionForReservedTicketOperationCompleted
            End If
            ' The call is started with the cached relay. The outcome reaches callers only through
            ' CreatePermissionForReservedTicketCompleted.
            Me.InvokeAsync("CreatePermissionForReservedTicket", New Object() {CreatePermissionForReservedTicketRequest}, Me.CreatePermissionForReservedTicketOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreatePermissionForReservedTicketOperationCompleted(ByVal arg As Object)
            ' With no handler attached, even a failed CreatePermissionForReservedTicket call
            ' leaves no trace.
            If (Not (Me.CreatePermissionForReservedTicketCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The CreatePermissionForReservedTicketCompletedEventArgs built here carries the
                ' same four values the base protocol reported.
                RaiseEvent CreatePermissionForReservedTicketCompleted(Me, New CreatePermissionForReservedTicketCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:commitTicketProductionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CommitTicketProduction(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal CommitTicketProductionRequest As CommitTicketProductionRequest) As <System.Xml.Serialization.XmlElementAttribute("CommitTicketProductionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> CommitTicketProductionResponse
            ' Blocking call under the action commitTicketProductionIn. A SoapException or a
            ' transport error surfaces right here, in the caller's thread.
            Dim results() As Object = Me.Invoke("CommitTicketProduction", New Object() {CommitTicketProductionRequest})
            ' The single result entry is returned as CommitTicketProductionResponse.
            Return CType(results(0),CommitTicketProductionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CommitTicketProductionAsync(ByVal CommitTicketProductionRequest As CommitTicketProductionRequest)
            ' This overload adds nothing but a Nothing userState before delegating.
            Me.CommitTicketProductionAsync(CommitTicketProductionRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CommitTicketProductionAsync(ByVal CommitTicketProductionRequest As CommitTicketProductionRequest, ByVal userState As Object)
            ' The relay is set on the first asynchronous CommitTicketProduction call, as for every
            ' other operation.
            If (Me.CommitTicketProductionOperationCompleted Is Nothing) Then
                Me.CommitTicketProductionOperationCompleted = AddressOf Me.OnCommitTicketProductionOperationCompleted
            End If
            ' The request is queued for sending. This method never sees the reply;
            ' OnCommitTicketProductionOperationCompleted does.
            Me.InvokeAsync("CommitTicketProduction", New Object() {CommitTicketProductionRequest}, Me.CommitTicketProductionOperationCompleted, userState)
        End Sub
        
        Private Sub OnCommitTicketProductionOperationCompleted(ByVal arg As Object)
            ' A completion with no CommitTicketProductionCompleted handler is silently discarded.
            If (Not (Me.CommitTicketProductionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' CommitTicketProductionCompleted is raised with this client as the sender and the
                ' caller's userState passed through.
                RaiseEvent CommitTicketProductionCompleted(Me, New CommitTicketProductionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:saveAndCommitPermissionForReservedTicketIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function SaveAndCommitPermissionForReservedTicket(<System.Xml.Serialization.XmlArrayAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs"),  _
                    System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal SaveAndCommitPermissionForReservedTicketRequest() As ReservedTicketPermissionNotification) As <System.Xml.Serialization.XmlElementAttribute("SaveAndCommitPermissionForReservedTicketResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> SaveAndCommitPermissionForReservedTicketResponse
            ' This is the only operation that takes an array. XmlArray wraps the notifications in
            ' one request element with one child per item, so the parameter's namespace attribute
            ' and the item attribute must stay together.
            Dim results() As Object = Me.Invoke("SaveAndCommitPermissionForReservedTicket", New Object() {SaveAndCommitPermissionForReservedTicketRequest})
            ' Results holds a single SaveAndCommitPermissionForReservedTicketResponse for the
            ' whole batch, not one entry per notification, and it is cast here.
            Return CType(results(0),SaveAndCommitPermissionForReservedTicketResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveAndCommitPermissionForReservedTicketAsync(ByVal SaveAndCommitPermissionForReservedTicketRequest() As ReservedTicketPermissionNotification)
            ' The notification array is forwarded with no userState.
            Me.SaveAndCommitPermissionForReservedTicketAsync(SaveAndCommitPermissionForReservedTicketRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveAndCommitPermissionForReservedTicketAsync(ByVal SaveAndCommitPermissionForReservedTicketRequest() As ReservedTicketPermissionNotification, ByVal userState As Object)
            ' The relay for this operation is bound on its first asynchronous call.
            If (Me.SaveAndCommitPermissionForReservedTicketOperationCompleted Is Nothing) Then
                Me.SaveAndCommitPermissionForReservedTicketOperationCompleted = AddressOf Me.OnSaveAndCommitPermissionForReservedTicketOperationCompleted
            End If
            ' The array is passed as one element of the argument array, the same as the single
            ' request objects of the other operations.
            Me.InvokeAsync("SaveAndCommitPermissionForReservedTicket", New Object() {SaveAndCommitPermissionForReservedTicketRequest}, Me.SaveAndCommitPermissionForReservedTicketOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveAndCommitPermissionForReservedTicketOperationCompleted(ByVal arg As Object)
            ' The relay raises nothing unless a SaveAndCommitPermissionForReservedTicketCompleted
            ' handler is attached.
            If (Not (Me.SaveAndCommitPermissionForReservedTicketCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' One event is raised for the whole array of notifications, through
                ' SaveAndCommitPermissionForReservedTicketCompletedEventArgs.
                RaiseEvent SaveAndCommitPermissionForReservedTicketCompleted(Me, New SaveAndCommitPermissionForReservedTicketCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:getPermissionsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPermissions(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal GetPermissionsRequest As GetPermissionsRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPermissionsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> GetPermissionsResponse
            ' The request is sent under the action getPermissionsIn, and the thread blocks until
            ' the response element has been deserialized.
            Dim results() As Object = Me.Invoke("GetPermissions", New Object() {GetPermissionsRequest})
            ' The result is returned as GetPermissionsResponse.
            Return CType(results(0),GetPermissionsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPermissionsAsync(ByVal GetPermissionsRequest As GetPermissionsRequest)
            ' The call is forwarded with a Nothing userState. Use the other overload to tag
            ' concurrent GetPermissions calls.
            Me.GetPermissionsAsync(GetPermissionsRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPermissionsAsync(ByVal GetPermissionsRequest As GetPermissionsRequest, ByVal userState As Object)
            ' The relay is created once per client, on the first GetPermissionsAsync call.
            If (Me.GetPermissionsOperationCompleted Is Nothing) Then
                Me.GetPermissionsOperationCompleted = AddressOf Me.OnGetPermissionsOperationCompleted
            End If
            ' The call is started and the method returns. The reply is delivered through
            ' GetPermissionsCompleted.
            Me.InvokeAsync("GetPermissions", New Object() {GetPermissionsRequest}, Me.GetPermissionsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPermissionsOperationCompleted(ByVal arg As Object)
            ' The handler list is sampled at completion, so handlers attached while the request
            ' was in flight are still called.
            If (Not (Me.GetPermissionsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetPermissionsCompletedEventArgs receives the results array, the error, the
                ' cancel flag and the userState.
                RaiseEvent GetPermissionsCompleted(Me, New GetPermissionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:getCancelationDataIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetCancelationData(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal GetCancelationDataRequest As GetCancelationDataRequest) As <System.Xml.Serialization.XmlElementAttribute("GetCancelationDataResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> GetCancelationDataResponse
            ' Blocking call under the action getCancelationDataIn.
            Dim results() As Object = Me.Invoke("GetCancelationData", New Object() {GetCancelationDataRequest})
            ' The reply is cast to GetCancelationDataResponse.
            Return CType(results(0),GetCancelationDataResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCancelationDataAsync(ByVal GetCancelationDataRequest As GetCancelationDataRequest)
            ' This overload supplies Nothing as userState.
            Me.GetCancelationDataAsync(GetCancelationDataRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCancelationDataAsync(ByVal GetCancelationDataRequest As GetCancelationDataRequest, ByVal userState As Object)
            ' OnGetCancelationDataOperationCompleted is bound the first time this is reached.
            If (Me.GetCancelationDataOperationCompleted Is Nothing) Then
                Me.GetCancelationDataOperationCompleted = AddressOf Me.OnGetCancelationDataOperationCompleted
            End If
            ' The request goes to the base protocol together with the cached relay and the
            ' caller's userState.
            Me.InvokeAsync("GetCancelationData", New Object() {GetCancelationDataRequest}, Me.GetCancelationDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCancelationDataOperationCompleted(ByVal arg As Object)
            ' Without a GetCancelationDataCompleted handler, the outcome is dropped.
            If (Not (Me.GetCancelationDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetCancelationDataCompleted is raised with the wrapped completion values.
                RaiseEvent GetCancelationDataCompleted(Me, New GetCancelationDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:getPermissionHistoryIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPermissionHistory(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal GetPermissionHistoryRequest As GetPermissionHistoryRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPermissionHistoryResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> GetPermissionHistoryResponse
            ' The action is getPermissionHistoryIn, and the SOAP header is taken from
            ' AuthenticationHeaderValue at the time of this call.
            Dim results() As Object = Me.Invoke("GetPermissionHistory", New Object() {GetPermissionHistoryRequest})
            ' The only result entry is returned as GetPermissionHistoryResponse.
            Return CType(results(0),GetPermissionHistoryResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPermissionHistoryAsync(ByVal GetPermissionHistoryRequest As GetPermissionHistoryRequest)
            ' The call is delegated with no userState.
            Me.GetPermissionHistoryAsync(GetPermissionHistoryRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPermissionHistoryAsync(ByVal GetPermissionHistoryRequest As GetPermissionHistoryRequest, ByVal userState As Object)
            ' The relay is cached on first use, so later calls skip the AddressOf step.
            If (Me.GetPermissionHistoryOperationCompleted Is Nothing) Then
                Me.GetPermissionHistoryOperationCompleted = AddressOf Me.OnGetPermissionHistoryOperationCompleted
            End If
            ' The call is started asynchronously, and the result arrives in
            ' GetPermissionHistoryCompleted.
            Me.InvokeAsync("GetPermissionHistory", New Object() {GetPermissionHistoryRequest}, Me.GetPermissionHistoryOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPermissionHistoryOperationCompleted(ByVal arg As Object)
            ' A completion is ignored when GetPermissionHistoryCompleted has no handlers.
            If (Not (Me.GetPermissionHistoryCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetPermissionHistoryCompletedEventArgs is built and raised with this client as
                ' the sender.
                RaiseEvent GetPermissionHistoryCompleted(Me, New GetPermissionHistoryCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:getPermissionInfoIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPermissionInfo(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal GetPermissionInfoRequest As GetPermissionInfoRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPermissionInfoResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> GetPermissionInfoResponse
            ' Blocking call under the action getPermissionInfoIn.
            Dim results() As Object = Me.Invoke("GetPermissionInfo", New Object() {GetPermissionInfoRequest})
            ' The result is returned as GetPermissionInfoResponse.
            Return CType(results(0),GetPermissionInfoResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPermissionInfoAsync(ByVal GetPermissionInfoRequest As GetPermissionInfoRequest)
            ' A Nothing userState is forwarded, so handlers cannot match this call against others.
            Me.GetPermissionInfoAsync(GetPermissionInfoRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPermissionInfoAsync(ByVal GetPermissionInfoRequest As GetPermissionInfoRequest, ByVal userState As Object)
            ' The relay is bound only once per client.
            If (Me.GetPermissionInfoOperationCompleted Is Nothing) Then
                Me.GetPermissionInfoOperationCompleted = AddressOf Me.OnGetPermissionInfoOperationCompleted
            End If
            ' The request is started. Its completion is marshalled through the synchronization
            ' context captured now.
            Me.InvokeAsync("GetPermissionInfo", New Object() {GetPermissionInfoRequest}, Me.GetPermissionInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPermissionInfoOperationCompleted(ByVal arg As Object)
            ' The completion is dropped if GetPermissionInfoCompleted has no subscriber.
            If (Not (Me.GetPermissionInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetPermissionInfoCompleted is raised. Handlers should check Error first, since a
                ' fault arrives here rather than being thrown.
                RaiseEvent GetPermissionInfoCompleted(Me, New GetPermissionInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:getPermissionLifeCycleIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetPermissionLifeCycle(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal GetPermissionLifeCycleRequest As GetPermissionLifeCycleRequest) As <System.Xml.Serialization.XmlElementAttribute("GetPermissionLifeCycleResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> GetPermissionLifeCycleResponse
            ' The request is sent with the action getPermissionLifeCycleIn and blocks until the
            ' reply.
            Dim results() As Object = Me.Invoke("GetPermissionLifeCycle", New Object() {GetPermissionLifeCycleRequest})
            ' The single result entry is cast to GetPermissionLifeCycleResponse.
            Return CType(results(0),GetPermissionLifeCycleResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPermissionLifeCycleAsync(ByVal GetPermissionLifeCycleRequest As GetPermissionLifeCycleRequest)
            ' This overload forwards with no user state.
            Me.GetPermissionLifeCycleAsync(GetPermissionLifeCycleRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPermissionLifeCycleAsync(ByVal GetPermissionLifeCycleRequest As GetPermissionLifeCycleRequest, ByVal userState As Object)
            ' The first asynchronous GetPermissionLifeCycle call creates the relay.
            If (Me.GetPermissionLifeCycleOperationCompleted Is Nothing) Then
                Me.GetPermissionLifeCycleOperationCompleted = AddressOf Me.OnGetPermissionLifeCycleOperationCompleted
            End If
            ' The call is started, and the method returns before the service answers.
            Me.InvokeAsync("GetPermissionLifeCycle", New Object() {GetPermissionLifeCycleRequest}, Me.GetPermissionLifeCycleOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPermissionLifeCycleOperationCompleted(ByVal arg As Object)
            ' The relay stays silent while GetPermissionLifeCycleCompleted has no handler.
            If (Not (Me.GetPermissionLifeCycleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetPermissionLifeCycleCompletedEventArgs carries the completion values to the
                ' handlers.
                RaiseEvent GetPermissionLifeCycleCompleted(Me, New GetPermissionLifeCycleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:getIdentificationInfoIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetIdentificationInfo(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal GetIdentificationInfoRequest As GetIdentificationInfoRequest) As <System.Xml.Serialization.XmlElementAttribute("GetIdentificationInfoResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> GetIdentificationInfoResponse
            ' Blocking call with the action getIdentificationInfoIn.
            Dim results() As Object = Me.Invoke("GetIdentificationInfo", New Object() {GetIdentificationInfoRequest})
            ' The reply is returned as GetIdentificationInfoResponse.
            Return CType(results(0),GetIdentificationInfoResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetIdentificationInfoAsync(ByVal GetIdentificationInfoRequest As GetIdentificationInfoRequest)
            ' A Nothing userState is forwarded.
            Me.GetIdentificationInfoAsync(GetIdentificationInfoRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetIdentificationInfoAsync(ByVal GetIdentificationInfoRequest As GetIdentificationInfoRequest, ByVal userState As Object)
            ' The relay is created lazily and reused afterwards.
            If (Me.GetIdentificationInfoOperationCompleted Is Nothing) Then
                Me.GetIdentificationInfoOperationCompleted = AddressOf Me.OnGetIdentificationInfoOperationCompleted
            End If
            ' The request is started asynchronously, and its result comes back through
            ' GetIdentificationInfoCompleted.
            Me.InvokeAsync("GetIdentificationInfo", New Object() {GetIdentificationInfoRequest}, Me.GetIdentificationInfoOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetIdentificationInfoOperationCompleted(ByVal arg As Object)
            ' A completion with no GetIdentificationInfoCompleted handler is discarded.
            If (Not (Me.GetIdentificationInfoCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetIdentificationInfoCompleted is raised with this client as the sender.
                RaiseEvent GetIdentificationInfoCompleted(Me, New GetIdentificationInfoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:blockPermissionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function BlockPermission(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal BlockPermissionRequest As BlockPermissionRequest) As <System.Xml.Serialization.XmlElementAttribute("BlockPermissionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> BlockPermissionResponse
            ' The action is blockPermissionIn. Like every operation here, it sends the
            ' authentication header if one is set.
            Dim results() As Object = Me.Invoke("BlockPermission", New Object() {BlockPermissionRequest})
            ' The result is returned as BlockPermissionResponse.
            Return CType(results(0),BlockPermissionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub BlockPermissionAsync(ByVal BlockPermissionRequest As BlockPermissionRequest)
            ' This overload delegates with no userState.
            Me.BlockPermissionAsync(BlockPermissionRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub BlockPermissionAsync(ByVal BlockPermissionRequest As BlockPermissionRequest, ByVal userState As Object)
            ' The relay is bound on the first asynchronous BlockPermission call.
            If (Me.BlockPermissionOperationCompleted Is Nothing) Then
                Me.BlockPermissionOperationCompleted = AddressOf Me.OnBlockPermissionOperationCompleted
            End If
            ' The request is started, and the outcome is delivered through
            ' BlockPermissionCompleted.
            Me.InvokeAsync("BlockPermission", New Object() {BlockPermissionRequest}, Me.BlockPermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnBlockPermissionOperationCompleted(ByVal arg As Object)
            ' A completion of BlockPermission is dropped when no one is listening.
            If (Not (Me.BlockPermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' BlockPermissionCompletedEventArgs is built from the four completion values and
                ' raised.
                RaiseEvent BlockPermissionCompleted(Me, New BlockPermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:unblockPermissionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UnblockPermission(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal UnblockPermissionRequest As UnblockPermissionRequest) As <System.Xml.Serialization.XmlElementAttribute("UnblockPermissionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> UnblockPermissionResponse
            ' The action is unblockPermissionIn, the counterpart of BlockPermission, with its own
            ' request and response types.
            Dim results() As Object = Me.Invoke("UnblockPermission", New Object() {UnblockPermissionRequest})
            ' The reply is cast to UnblockPermissionResponse.
            Return CType(results(0),UnblockPermissionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UnblockPermissionAsync(ByVal UnblockPermissionRequest As UnblockPermissionRequest)
            ' This overload forwards with no user state.
            Me.UnblockPermissionAsync(UnblockPermissionRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UnblockPermissionAsync(ByVal UnblockPermissionRequest As UnblockPermissionRequest, ByVal userState As Object)
            ' The relay is created once per client.
            If (Me.UnblockPermissionOperationCompleted Is Nothing) Then
                Me.UnblockPermissionOperationCompleted = AddressOf Me.OnUnblockPermissionOperationCompleted
            End If
            ' The call is started, and the reply comes through UnblockPermissionCompleted.
            Me.InvokeAsync("UnblockPermission", New Object() {UnblockPermissionRequest}, Me.UnblockPermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnUnblockPermissionOperationCompleted(ByVal arg As Object)
            ' The completion is discarded if UnblockPermissionCompleted has no handler.
            If (Not (Me.UnblockPermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UnblockPermissionCompleted is raised with the wrapped values.
                RaiseEvent UnblockPermissionCompleted(Me, New UnblockPermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:revokePermissionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RevokePermission(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal RevokePermissionRequest As RevokePermissionRequest) As <System.Xml.Serialization.XmlElementAttribute("RevokePermissionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> RevokePermissionResponse
            ' Blocking call with the action revokePermissionIn.
            Dim results() As Object = Me.Invoke("RevokePermission", New Object() {RevokePermissionRequest})
            ' The result is returned as RevokePermissionResponse.
            Return CType(results(0),RevokePermissionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RevokePermissionAsync(ByVal RevokePermissionRequest As RevokePermissionRequest)
            ' A Nothing userState is supplied.
            Me.RevokePermissionAsync(RevokePermissionRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RevokePermissionAsync(ByVal RevokePermissionRequest As RevokePermissionRequest, ByVal userState As Object)
            ' The relay is bound on first use.
            If (Me.RevokePermissionOperationCompleted Is Nothing) Then
                Me.RevokePermissionOperationCompleted = AddressOf Me.OnRevokePermissionOperationCompleted
            End If
            ' The call is started asynchronously, and the outcome goes to
            ' RevokePermissionCompleted.
            Me.InvokeAsync("RevokePermission", New Object() {RevokePermissionRequest}, Me.RevokePermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnRevokePermissionOperationCompleted(ByVal arg As Object)
            ' A completion with no handler is dropped, including a fault.
            If (Not (Me.RevokePermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' RevokePermissionCompletedEventArgs is built, and the event is raised with this
                ' client as the sender.
                RaiseEvent RevokePermissionCompleted(Me, New RevokePermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:updatePermissionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function UpdatePermission(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal UpdatePermissionRequest As UpdatePermissionRequest) As <System.Xml.Serialization.XmlElementAttribute("UpdatePermissionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> UpdatePermissionResponse
            ' The action is updatePermissionIn. It takes one UpdatePermissionRequest, while
            ' BulkUpdatePermission has a request type of its own.
            Dim results() As Object = Me.Invoke("UpdatePermission", New Object() {UpdatePermissionRequest})
            ' The single result entry is returned as UpdatePermissionResponse.
            Return CType(results(0),UpdatePermissionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub UpdatePermissionAsync(ByVal UpdatePermissionRequest As UpdatePermissionRequest)
            ' This overload forwards with no userState.
            Me.UpdatePermissionAsync(UpdatePermissionRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub UpdatePermissionAsync(ByVal UpdatePermissionRequest As UpdatePermissionRequest, ByVal userState As Object)
            ' The relay is created on the first UpdatePermissionAsync call.
            If (Me.UpdatePermissionOperationCompleted Is Nothing) Then
                Me.UpdatePermissionOperationCompleted = AddressOf Me.OnUpdatePermissionOperationCompleted
            End If
            ' The request is started, and its result comes via UpdatePermissionCompleted.
            Me.InvokeAsync("UpdatePermission", New Object() {UpdatePermissionRequest}, Me.UpdatePermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnUpdatePermissionOperationCompleted(ByVal arg As Object)
            ' The completion is dropped without a handler.
            If (Not (Me.UpdatePermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UpdatePermissionCompleted is raised with the completion values.
                RaiseEvent UpdatePermissionCompleted(Me, New UpdatePermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:bulkUpdatePermissionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function BulkUpdatePermission(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal BulkUpdatePermissionRequest As BulkUpdatePermissionRequest) As <System.Xml.Serialization.XmlElementAttribute("BulkUpdatePermissionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> BulkUpdatePermissionResponse
            ' Blocking call with the action bulkUpdatePermissionIn. The whole bulk request travels
            ' as one Bare element.
            Dim results() As Object = Me.Invoke("BulkUpdatePermission", New Object() {BulkUpdatePermissionRequest})
            ' The single response for the bulk request is returned as
            ' BulkUpdatePermissionResponse.
            Return CType(results(0),BulkUpdatePermissionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub BulkUpdatePermissionAsync(ByVal BulkUpdatePermissionRequest As BulkUpdatePermissionRequest)
            ' This overload delegates with a Nothing userState.
            Me.BulkUpdatePermissionAsync(BulkUpdatePermissionRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub BulkUpdatePermissionAsync(ByVal BulkUpdatePermissionRequest As BulkUpdatePermissionRequest, ByVal userState As Object)
            ' The relay is bound once per client.
            If (Me.BulkUpdatePermissionOperationCompleted Is Nothing) Then
                Me.BulkUpdatePermissionOperationCompleted = AddressOf Me.OnBulkUpdatePermissionOperationCompleted
            End If
            ' The call is started, and the reply comes through BulkUpdatePermissionCompleted.
            Me.InvokeAsync("BulkUpdatePermission", New Object() {BulkUpdatePermissionRequest}, Me.BulkUpdatePermissionOperationCompleted, userState)
        End Sub
        
        Private Sub OnBulkUpdatePermissionOperationCompleted(ByVal arg As Object)
            ' Without a BulkUpdatePermissionCompleted handler, nothing is raised.
            If (Not (Me.BulkUpdatePermissionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' One event is raised per bulk call, carrying
                ' BulkUpdatePermissionCompletedEventArgs.
                RaiseEvent BulkUpdatePermissionCompleted(Me, New BulkUpdatePermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:getRecycleIdentificationIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RecycleIdentification(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal RecycleIdentificationRequest As RecycleIdentificationRequest) As <System.Xml.Serialization.XmlElementAttribute("RecycleIdentificationResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> RecycleIdentificationResponse
            ' The Invoke name and the SOAP action are independent. The name here is
            ' RecycleIdentification, while the action declared on this method is
            ' getRecycleIdentificationIn. Keep each in step with its own counterpart: the name
            ' with the function, the action with the service.
            Dim results() As Object = Me.Invoke("RecycleIdentification", New Object() {RecycleIdentificationRequest})
            ' The reply is cast to RecycleIdentificationResponse.
            Return CType(results(0),RecycleIdentificationResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RecycleIdentificationAsync(ByVal RecycleIdentificationRequest As RecycleIdentificationRequest)
            ' This overload forwards with no userState.
            Me.RecycleIdentificationAsync(RecycleIdentificationRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RecycleIdentificationAsync(ByVal RecycleIdentificationRequest As RecycleIdentificationRequest, ByVal userState As Object)
            ' The relay is created on first use.
            If (Me.RecycleIdentificationOperationCompleted Is Nothing) Then
                Me.RecycleIdentificationOperationCompleted = AddressOf Me.OnRecycleIdentificationOperationCompleted
            End If
            ' The name passed is RecycleIdentification, the same as for the blocking call, so the
            ' asynchronous path also sends getRecycleIdentificationIn.
            Me.InvokeAsync("RecycleIdentification", New Object() {RecycleIdentificationRequest}, Me.RecycleIdentificationOperationCompleted, userState)
        End Sub
        
        Private Sub OnRecycleIdentificationOperationCompleted(ByVal arg As Object)
            ' The completion is dropped if RecycleIdentificationCompleted has no handler.
            If (Not (Me.RecycleIdentificationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' RecycleIdentificationCompleted is raised with the wrapped completion values.
                RaiseEvent RecycleIdentificationCompleted(Me, New RecycleIdentificationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:replacePermissionIdentificationsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function ReplacePermissionIdentifications(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal ReplacePermissionIdentificationsRequest As ReplacePermissionIdentificationsRequest) As <System.Xml.Serialization.XmlElementAttribute("ReplacePermissionIdentificationsResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ReplacePermissionIdentificationsResponse
            ' Blocking call with the action replacePermissionIdentificationsIn.
            Dim results() As Object = Me.Invoke("ReplacePermissionIdentifications", New Object() {ReplacePermissionIdentificationsRequest})
            ' The result is returned as ReplacePermissionIdentificationsResponse.
            Return CType(results(0),ReplacePermissionIdentificationsResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub ReplacePermissionIdentificationsAsync(ByVal ReplacePermissionIdentificationsRequest As ReplacePermissionIdentificationsRequest)
            ' A Nothing userState is forwarded.
            Me.ReplacePermissionIdentificationsAsync(ReplacePermissionIdentificationsRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ReplacePermissionIdentificationsAsync(ByVal ReplacePermissionIdentificationsRequest As ReplacePermissionIdentificationsRequest, ByVal userState As Object)
            ' The relay is bound once per client.
            If (Me.ReplacePermissionIdentificationsOperationCompleted Is Nothing) Then
                Me.ReplacePermissionIdentificationsOperationCompleted = AddressOf Me.OnReplacePermissionIdentificationsOperationCompleted
            End If
            ' The call is started asynchronously, and the reply goes to
            ' ReplacePermissionIdentificationsCompleted.
            Me.InvokeAsync("ReplacePermissionIdentifications", New Object() {ReplacePermissionIdentificationsRequest}, Me.ReplacePermissionIdentificationsOperationCompleted, userState)
        End Sub
        
        Private Sub OnReplacePermissionIdentificationsOperationCompleted(ByVal arg As Object)
            ' A completion with no handler is ignored.
            If (Not (Me.ReplacePermissionIdentificationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' ReplacePermissionIdentificationsCompleted is raised with this client as the
                ' sender.
                RaiseEvent ReplacePermissionIdentificationsCompleted(Me, New ReplacePermissionIdentificationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:getVersionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetVersion(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal GetVersionRequest As GetVersionRequest) As <System.Xml.Serialization.XmlElementAttribute("GetVersionResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> GetVersionResponse
            ' GetVersion takes a request object like every other operation, so callers pass an
            ' instance even when it carries no fields of interest.
            Dim results() As Object = Me.Invoke("GetVersion", New Object() {GetVersionRequest})
            ' The reply is returned as GetVersionResponse.
            Return CType(results(0),GetVersionResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest)
            ' This overload forwards with no user state.
            Me.GetVersionAsync(GetVersionRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest, ByVal userState As Object)
            ' The relay is created on the first GetVersionAsync call.
            If (Me.GetVersionOperationCompleted Is Nothing) Then
                Me.GetVersionOperationCompleted = AddressOf Me.OnGetVersionOperationCompleted
            End If
            ' The call is started, and the outcome goes to GetVersionCompleted. The authentication
            ' header is sent here as well.
            Me.InvokeAsync("GetVersion", New Object() {GetVersionRequest}, Me.GetVersionOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetVersionOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when GetVersionCompleted has no handler.
            If (Not (Me.GetVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' GetVersionCompletedEventArgs is built and raised.
                RaiseEvent GetVersionCompleted(Me, New GetVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:createPermissionForPendingTicketIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function CreatePermissionForPendingTicket(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal CreatePermissionForPendingTicketRequest As CreatePermissionForPendingTicketRequest) As <System.Xml.Serialization.XmlElementAttribute("CreatePermissionForPendingTicketResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> CreatePermissionForPendingTicketResponse
            ' Blocking call with the action createPermissionForPendingTicketIn.
            Dim results() As Object = Me.Invoke("CreatePermissionForPendingTicket", New Object() {CreatePermissionForPendingTicketRequest})
            ' The result is returned as CreatePermissionForPendingTicketResponse.
            Return CType(results(0),CreatePermissionForPendingTicketResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub CreatePermissionForPendingTicketAsync(ByVal CreatePermissionForPendingTicketRequest As CreatePermissionForPendingTicketRequest)
            ' This overload delegates with no userState.
            Me.CreatePermissionForPendingTicketAsync(CreatePermissionForPendingTicketRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub CreatePermissionForPendingTicketAsync(ByVal CreatePermissionForPendingTicketRequest As CreatePermissionForPendingTicketRequest, ByVal userState As Object)
            ' The relay is bound on the first asynchronous call of this operation.
            If (Me.CreatePermissionForPendingTicketOperationCompleted Is Nothing) Then
                Me.CreatePermissionForPendingTicketOperationCompleted = AddressOf Me.OnCreatePermissionForPendingTicketOperationCompleted
            End If
            ' The call is started, and the reply arrives through
            ' CreatePermissionForPendingTicketCompleted.
            Me.InvokeAsync("CreatePermissionForPendingTicket", New Object() {CreatePermissionForPendingTicketRequest}, Me.CreatePermissionForPendingTicketOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreatePermissionForPendingTicketOperationCompleted(ByVal arg As Object)
            ' The completion is discarded if no handler is attached.
            If (Not (Me.CreatePermissionForPendingTicketCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' CreatePermissionForPendingTicketCompleted is raised with the wrapped values.
                RaiseEvent CreatePermissionForPendingTicketCompleted(Me, New CreatePermissionForPendingTicketCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/saleschannel/v16/permissionws:removePermissionOfPendingTicketIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function RemovePermissionOfPendingTicket(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> ByVal RemovePermissionOfPendingTicketRequest As RemovePermissionOfPendingTicketRequest) As <System.Xml.Serialization.XmlElementAttribute("RemovePermissionOfPendingTicketResponse", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/permmsgs")> RemovePermissionOfPendingTicketResponse
            ' Blocking call with the action removePermissionOfPendingTicketIn, the removal
            ' counterpart of CreatePermissionForPendingTicket.
            Dim results() As Object = Me.Invoke("RemovePermissionOfPendingTicket", New Object() {RemovePermissionOfPendingTicketRequest})
            ' The reply is cast to RemovePermissionOfPendingTicketResponse.
            Return CType(results(0),RemovePermissionOfPendingTicketResponse)
        End Function
        
        '''<remarks/>
        Public Overloads Sub RemovePermissionOfPendingTicketAsync(ByVal RemovePermissionOfPendingTicketRequest As RemovePermissionOfPendingTicketRequest)
            ' A Nothing userState is forwarded.
            Me.RemovePermissionOfPendingTicketAsync(RemovePermissionOfPendingTicketRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub RemovePermissionOfPendingTicketAsync(ByVal RemovePermissionOfPendingTicketRequest As RemovePermissionOfPendingTicketRequest, ByVal userState As Object)
            ' The relay is created once per client.
            If (Me.RemovePermissionOfPendingTicketOperationCompleted Is Nothing) Then
                Me.RemovePermissionOfPendingTicketOperationCompleted = AddressOf Me.OnRemovePermissionOfPendingTicketOperationCompleted
            End If
            ' The call is started asynchronously, and the outcome reaches
            ' RemovePermissionOfPendingTicketCompleted.
            Me.InvokeAsync("RemovePermissionOfPendingTicket", New Object() {RemovePermissionOfPendingTicketRequest}, Me.RemovePermissionOfPendingTicketOperationCompleted, userState)
        End Sub
        
        Private Sub OnRemovePermissionOfPendingTicketOperationCompleted(ByVal arg As Object)
            ' The completion is dropped when no handler is attached.
            If (Not (Me.RemovePermissionOfPendingTicketCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' RemovePermissionOfPendingTicketCompleted is raised with this client as the
                ' sender.
                RaiseEvent RemovePermissionOfPendingTicketCompleted(Me, New RemovePermissionOfPendingTicketCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' CancelAsync is protected on the base class, and this member makes it public. It
            ' targets the pending call that was started with the same userState object, and that
            ' call's Completed event then reports Cancelled.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Decides what counts as local for the constructor and the Url setter. The result is True
        ''' only for an absolute URI whose host is localhost, in any letter case, and whose port is
        ''' 1024 or higher.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' A URL of Nothing counts as not local, so an unset URL never causes the Url setter to
            ' turn credentials off.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                ' Returning here also keeps New Uri from being reached with Nothing, which it
                ' would reject by throwing.
                Return false
            End If
            ' A string that is not an absolute URI makes this constructor throw
            ' UriFormatException, so the class constructor and the Url setter throw with it.
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                ' Both the port test and the host test held.
                Return true
            End If
            ' Any other absolute URI ends here, including a remote host on a port above 1024.
            Return false
        End Function
    End Class
    
End Namespace
