' SOAP client proxy for a sales message service with two operations, GetVersion and
' GetNotifications. Each operation can be called synchronously through Invoke, or asynchronously
' through InvokeAsync. In the async case a completion delegate is created once, and it raises a
' Completed event whose typed args unwrap the result. Both operations send the object held in
' AuthenticationHeaderValue as a SOAP header. Url and UseDefaultCredentials are shadowed so that
' default credentials switched on implicitly for a localhost endpoint are dropped when Url moves
' elsewhere. The remaining classes are XML-serializable shapes for the header, the requests, the
' responses and the notifications.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesMessageService
    
    ''' <summary>
    ''' Derives from SoapHttpClientProtocol, which does the HTTP transport and XML
    ''' (de)serialization; the binding attribute ties the class to the namespace that the
    ''' operations' SOAPAction values build on.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Torvozo.SalesMessageService", [Namespace]:="http://www.torvozo.com/dta/salesmessage/v1/messageservice")>  _
    Public Class TorvozoSalesMessageService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for the header object that both operations send; whatever instance is held
        ''' here at call time is serialized into the request envelope.
        ''' </summary>
        Private authenticationHeaderValueField As AuthenticationHeader
        
        ''' <summary>
        ''' Completion delegate for GetVersionAsync, created on the first async call and then reused
        ''' for every later one.
        ''' </summary>
        Private GetVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Completion delegate for GetNotificationsAsync, created lazily and reused in the same way
        ''' as the GetVersion one.
        ''' </summary>
        Private GetNotificationsOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once UseDefaultCredentials counts as the caller's choice, or when the startup URL
        ''' was not local; the Url setter only resets credentials while this is False.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Reads the endpoint from settings and decides the starting credential mode from whether
        ''' that URL is a localhost one.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = My.MySettings.Default.DALTALIN_SalesMessageServicev1_Torvozo_SalesMessageService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                Me.UseDefaultCredentials = true
                ' The shadowed UseDefaultCredentials setter just marked the flag True; resetting
                ' it to False records the choice as implicit, so a later non-local Url can undo
                ' it.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local startup URL counts as an explicit choice, so later Url changes never
                ' alter credentials.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        ''' <summary>
        ''' Both SoapHeaderAttribute declarations name this member as a string, and the framework
        ''' looks it up by that name for each request, so renaming it breaks the header binding.
        ''' </summary>
        Public Property AuthenticationHeaderValue() As AuthenticationHeader
            Get
                Return Me.authenticationHeaderValueField
            End Get
            Set
                Me.authenticationHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows the base Url so that leaving a local endpoint for a non-local one turns off
        ''' default credentials, but only when the constructor had turned them on.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' Example: built with a localhost URL on port 8080, the flag is False; setting Url
                ' to a host other than localhost satisfies all three tests, and default
                ' credentials become False. If the caller had assigned UseDefaultCredentials
                ' itself, the flag would be True and the value would be kept.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Written through MyBase so the shadowed setter does not run and the explicit
                    ' flag stays False.
                    MyBase.UseDefaultCredentials = false
                End If
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Any assignment through this property, even one that repeats the current value, marks the
        ''' choice explicit. Assignments made through a SoapHttpClientProtocol-typed reference reach
        ''' the base member and leave the flag untouched.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Raised by OnGetVersionOperationCompleted only; handlers read the response through
        ''' GetVersionCompletedEventArgs.Result.
        ''' </summary>
        Public Event GetVersionCompleted As GetVersionCompletedEventHandler
        
        ''' <summary>
        ''' Raised by OnGetNotificationsOperationCompleted only; Result yields the Notification
        ''' array.
        ''' </summary>
        Public Event GetNotificationsCompleted As GetNotificationsCompletedEventHandler
        
        ''' <summary>
        ''' Blocking call: Invoke serializes the request as a bare, literal body element together
        ''' with the authentication header, waits for the reply and returns an object array. The
        ''' first element of that array is the deserialized GetVersionResponse.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/salesmessage/v1/messageservice:getVersionIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetVersion(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/salesmessage/v1/messageservicemsg")> ByVal GetVersionRequest As GetVersionRequest) As <System.Xml.Serialization.XmlElementAttribute("GetVersionResponse", [Namespace]:="http://www.torvozo.com/dta/salesmessage/v1/messageservicemsg")> GetVersionResponse
            Dim results() As Object = Me.Invoke("GetVersion", New Object() {GetVersionRequest})
            Return CType(results(0),GetVersionResponse)
        End Function
        
        ''' <summary>
        ''' Starts the call with Nothing as user state, so the completed args carry no caller token.
        ''' </summary>
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest)
            Me.GetVersionAsync(GetVersionRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Queues the call on the base class's async machinery. OnGetVersionOperationCompleted
        ''' later turns the raw completion into the GetVersionCompleted event.
        ''' </summary>
        Public Overloads Sub GetVersionAsync(ByVal GetVersionRequest As GetVersionRequest, ByVal userState As Object)
            If (Me.GetVersionOperationCompleted Is Nothing) Then
                Me.GetVersionOperationCompleted = AddressOf Me.OnGetVersionOperationCompleted
            End If
            Me.InvokeAsync("GetVersion", New Object() {GetVersionRequest}, Me.GetVersionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the base completion, casts it to InvokeCompletedEventArgs and copies results,
        ''' error, cancel flag and user state into the typed args.
        ''' </summary>
        Private Sub OnGetVersionOperationCompleted(ByVal arg As Object)
            ' GetVersionCompletedEvent is the backing field VB creates for the event; when it is
            ' Nothing no handler is attached, and the outcome, including any error, is discarded.
            If (Not (Me.GetVersionCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVersionCompleted(Me, New GetVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply is mapped as an XML array named GetNotificationsResponse whose items are
        ''' Notifications elements, so it deserializes straight into a Notification array with no
        ''' wrapper object; the items are declared non-nillable.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/salesmessage/v1/messageservice:getNotificationsIn", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function GetNotifications(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.torvozo.com/dta/salesmessage/v1/messageservicemsg")> ByVal GetNotificationsRequest As GetNotificationsRequest) As <System.Xml.Serialization.XmlArrayAttribute("GetNotificationsResponse", [Namespace]:="http://www.torvozo.com/dta/salesmessage/v1/messageservicemsg"), System.Xml.Serialization.XmlArrayItemAttribute("Notifications", IsNullable:=false)> Notification()
            Dim results() As Object = Me.Invoke("GetNotifications", New Object() {GetNotificationsRequest})
            Return CType(results(0),Notification())
        End Function
        
        ''' <summary>
        ''' Starts GetNotifications with Nothing as user state.
        ''' </summary>
        Public Overloads Sub GetNotificationsAsync(ByVal GetNotificationsRequest As GetNotificationsRequest)
            Me.GetNotificationsAsync(GetNotificationsRequest, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-delegate pattern as GetVersionAsync, routing completion to
        ''' OnGetNotificationsOperationCompleted.
        ''' </summary>
        Public Overloads Sub GetNotificationsAsync(ByVal GetNotificationsRequest As GetNotificationsRequest, ByVal userState As Object)
            If (Me.GetNotificationsOperationCompleted Is Nothing) Then
                Me.GetNotificationsOperationCompleted = AddressOf Me.OnGetNotificationsOperationCompleted
            End If
            Me.InvokeAsync("GetNotifications", New Object() {GetNotificationsRequest}, Me.GetNotificationsOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises GetNotificationsCompleted only when a handler is attached; otherwise the result
        ''' or error is dropped.
        ''' </summary>
        Private Sub OnGetNotificationsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNotificationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNotificationsCompleted(Me, New GetNotificationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Forwards to the base cancel, which matches pending calls by the userState given to the
        ''' Async methods.
        ''' </summary>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' A URL counts as local only when its host is the name localhost, in any letter case, and
        ''' its port is 1024 or higher. Example: localhost on port 8080 gives True, while localhost
        ''' on port 80, or a loopback IP address, gives False. Nothing returns False before parsing,
        ''' and a string that is not an absolute URI makes the Uri constructor throw.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    ''' <summary>
    ''' SOAP header attached to each call through AuthenticationHeaderValue; its four string
    ''' properties serialize as child elements in the soapheader namespace, and properties left as
    ''' Nothing are omitted.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salesmessage/v1/soapheader"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.torvozo.com/dta/salesmessage/v1/soapheader", IsNullable:=false)>  _
    Public Class AuthenticationHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        Private clientNameField As String
        
        Private workingClientNameField As String
        
        Private userNameField As String
        
        Private passwordField As String
        
        Public Property ClientName() As String
            Get
                Return Me.clientNameField
            End Get
            Set
                Me.clientNameField = value
            End Set
        End Property
        
        Public Property WorkingClientName() As String
            Get
                Return Me.workingClientNameField
            End Get
            Set
                Me.workingClientNameField = value
            End Set
        End Property
        
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One text together with its language code; Notification.Description holds an array of these.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salesmessage/v1/commondata")>  _
    Public Class LocalizedText
        
        Private languageCodeField As String
        
        Private textField As String
        
        Public Property LanguageCode() As String
            Get
                Return Me.languageCodeField
            End Get
            Set
                Me.languageCodeField = value
            End Set
        End Property
        
        Public Property Text() As String
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One notification from GetNotifications. ValidFrom and ValidTo are Date values, so if the
    ''' reply omits them they keep Date's default rather than Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/salesmessage/v1/messagedata")>  _
    Public Class Notification
        
        Private idField As String
        
        Private nameField As String
        
        Private descriptionField() As LocalizedText
        
        Private severityField As SeverityTypeEnum
        
        Private validFromField As Date
        
        Private validToField As Date
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' On an array, XmlElementAttribute writes each LocalizedText as a sibling Description
        ''' element with no enclosing array element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Description")>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property Severity() As SeverityTypeEnum
            Get
                Return Me.severityField
            End Get
            Set
                Me.severityField = value
            End Set
        End Property
        
        Public Property ValidFrom() As Date
            Get
                Return Me.validFromField
            End Get
            Set
                Me.validFromField = value
            End Set
        End Property
        
        Public Property ValidTo() As Date
            Get
                Return Me.validToField
            End Get
            Set
                Me.validToField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries no data and only yields the empty request element the bare message style expects;
    ''' AnonymousType makes the serializer treat it as the element's inline type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/salesmessage/v1/messageservicemsg")>  _
    Public Class GetVersionRequest
    End Class
    
    ''' <summary>
    ''' Version parts are strings, so comparing them as text puts "10" before "9"; parse them before
    ''' ordering versions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/salesmessage/v1/messageservicemsg")>  _
    Public Class GetVersionResponse
        
        Private systemNameField As String
        
        Private serviceNameField As String
        
        Private majorVersionField As String
        
        Private minorVersionField As String
        
        Private microVersionField As String
        
        Private systemDateField As Date
        
        Private systemVersionField As String
        
        Private systemBuildNumberField As String
        
        Public Property SystemName() As String
            Get
                Return Me.systemNameField
            End Get
            Set
                Me.systemNameField = value
            End Set
        End Property
        
        Public Property ServiceName() As String
            Get
                Return Me.serviceNameField
            End Get
            Set
                Me.serviceNameField = value
            End Set
        End Property
        
        Public Property MajorVersion() As String
            Get
                Return Me.majorVersionField
            End Get
            Set
                Me.majorVersionField = value
            End Set
        End Property
        
        Public Property MinorVersion() As String
            Get
                Return Me.minorVersionField
            End Get
            Set
                Me.minorVersionField = value
            End Set
        End Property
        
        Public Property MicroVersion() As String
            Get
                Return Me.microVersionField
            End Get
            Set
                Me.microVersionField = value
            End Set
        End Property
        
        Public Property SystemDate() As Date
            Get
                Return Me.systemDateField
            End Get
            Set
                Me.systemDateField = value
            End Set
        End Property
        
        Public Property SystemVersion() As String
            Get
                Return Me.systemVersionField
            End Get
            Set
                Me.systemVersionField = value
            End Set
        End Property
        
        Public Property SystemBuildNumber() As String
            Get
                Return Me.systemBuildNumberField
            End Get
            Set
                Me.systemBuildNumberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request for GetNotifications; TimeStamp is a value type, so it is always sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/salesmessage/v1/messageservicemsg")>  _
    Public Class GetNotificationsRequest
        
        Private timeStampField As Date
        
        Private recipientsField() As String
        
        Public Property TimeStamp() As Date
            Get
                Return Me.timeStampField
            End Get
            Set
                Me.timeStampField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each recipient becomes a sibling Recipients element; a Nothing array sends no Recipients
        ''' element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Recipients")>  _
        Public Property Recipients() As String()
            Get
                Return Me.recipientsField
            End Get
            Set
                Me.recipientsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Typed completion args for GetVersionAsync, built only by the proxy and handed to
    ''' GetVersionCompleted handlers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetVersionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' Friend, so only code in this assembly, in practice the proxy's completion handler,
        ''' creates these args.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetVersionResponse
            Get
                ' Throws when the call failed or was cancelled; this check must come first because
                ' results may not hold a response in those cases.
                Me.RaiseExceptionIfNecessary
                ' Element 0 is the single return value that the base class deserialized for this
                ' operation.
                Return CType(Me.results(0),GetVersionResponse)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Typed completion args for GetNotificationsAsync, built the same way as the GetVersion ones.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetNotificationsCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As Notification()
            Get
                ' Rethrows the call's error or its cancellation before results is read.
                Me.RaiseExceptionIfNecessary
                ' Element 0 holds the deserialized Notification array.
                Return CType(Me.results(0),Notification())
            End Get
        End Property
    End Class
    
End Namespace
