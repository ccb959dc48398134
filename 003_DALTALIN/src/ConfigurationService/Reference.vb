' Implements a client proxy for a remote SOAP service that manages points of sale, notification
' messages and public key lists, along with the XML-serializable data classes its requests and
' replies carry. Each remote operation has a blocking form that calls Invoke and casts the first
' result, and Async forms that call InvokeAsync with a SendOrPostCallback created on first use.
' When the reply arrives, that callback repackages the base class's InvokeCompletedEventArgs and
' raises the operation's Completed event. Every operation sends the member named
' AuthenticationHeaderValue as its SOAP header. The data classes keep plain fields behind
' properties, and XmlSerializer reads their XmlElement, XmlIgnore and Specified members to map
' them to elements.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConfigurationService
    
    Partial Public Class ConfigurationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Each SendOrPostCallback field caches the delegate that InvokeAsync calls back for one
        ''' operation. It starts as Nothing and is filled on the first Async call of that operation.
        ''' After that, every later call of the same operation reuses the same delegate, and nothing
        ''' in this class resets it.
        ''' </summary>
        Private GetPointOfSalesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeletePointOfSaleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPointOfSaleByDeviceIdOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SaveMessageOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetMessagesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteMessagesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetNotificationsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SavePublicKeyListOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetPublicKeyListOperationCompleted As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Overloads Sub GetPointOfSalesAsync(ByVal SearchCriteria As PointOfSaleSearchCriteria, ByVal userState As Object)
            ' The delegate holds no per-call data, because everything specific to one call travels
            ' in userState. That is why one cached instance can serve any number of overlapping
            ' calls.
            If (Me.GetPointOfSalesOperationCompleted Is Nothing) Then
                Me.GetPointOfSalesOperationCompleted = AddressOf Me.OnGetPointOfSalesOperationCompleted
            End If
            ' InvokeAsync returns at once. The base class serializes the argument array by
            ' position into the wrapped request and sends it. It then posts the cached callback
            ' through the synchronization context captured at this call, so a call started on a UI
            ' thread raises its Completed event on that thread.
            Me.InvokeAsync("GetPointOfSales", New Object() {SearchCriteria}, Me.GetPointOfSalesOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Receives the InvokeCompletedEventArgs that the base class builds once the
        ''' GetPointOfSales reply, fault or cancellation is in, and turns it into the typed event
        ''' args that subscribers see.
        ''' </summary>
        Private Sub OnGetPointOfSalesOperationCompleted(ByVal arg As Object)
            ' GetPointOfSalesCompletedEvent is the hidden delegate field Visual Basic creates for
            ' the GetPointOfSalesCompleted event. It is Nothing while no handler is attached, and
            ' in that case the outcome, including any error, is dropped without notice.
            If (Not (Me.GetPointOfSalesCompletedEvent) Is Nothing) Then
                ' arg is typed Object only because SendOrPostCallback requires that signature. The
                ' CType throws InvalidCastException if anything other than
                ' InvokeCompletedEventArgs arrives.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results holds the deserialized reply values with the method's return value at
                ' index 0. Error and Cancelled are passed on unchanged so a handler can check them
                ' before reading the result. UserState returns the object given to the Async call,
                ' which lets a caller with several calls in flight tell them apart.
                RaiseEvent GetPointOfSalesCompleted(Me, New GetPointOfSalesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/DeletePointOfSale", RequestElementName:="DeletePointOfSaleRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeletePointOfSale(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' Invoke blocks the calling thread until the reply is parsed. It wraps Id in the
            ' DeletePointOfSaleRequest element named above and adds the AuthenticationHeaderValue
            ' header. A service fault raises SoapException and a transport failure raises
            ' WebException, so the return below is reached only on a normal reply.
            Dim results() As Object = Me.Invoke("DeletePointOfSale", New Object() {Id})
            ' Invoke returns one object per returned value, with the method's return value first.
            ' XmlSerializer has already read the reply's Result element as a Boolean, so this
            ' CType only unboxes it.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeletePointOfSaleAsync(ByVal Id As String)
            ' Passing Nothing as userState means every call started through this overload reports
            ' UserState as Nothing in its Completed event, so a handler cannot tell such calls
            ' apart.
            Me.DeletePointOfSaleAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeletePointOfSaleAsync(ByVal Id As String, ByVal userState As Object)
            If (Me.DeletePointOfSaleOperationCompleted Is Nothing) Then
                Me.DeletePointOfSaleOperationCompleted = AddressOf Me.OnDeletePointOfSaleOperationCompleted
            End If
            Me.InvokeAsync("DeletePointOfSale", New Object() {Id}, Me.DeletePointOfSaleOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeletePointOfSaleOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeletePointOfSaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeletePointOfSaleCompleted(Me, New DeletePointOfSaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetPointOfSaleByDeviceId", RequestElementName:="GetPointOfSaleByDeviceIdRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPointOfSaleByDeviceId(ByVal DeviceId As String) As <System.Xml.Serialization.XmlElementAttribute("PointOfSale")> PointOfSale
            Dim results() As Object = Me.Invoke("GetPointOfSaleByDeviceId", New Object() {DeviceId})
            ' XmlSerializer builds the PointOfSale from the reply's PointOfSale element, including
            ' its nested Properties, ContractorPosMap and Description arrays. If results(0) is
            ' Nothing, CType passes Nothing through instead of throwing.
            Return CType(results(0),PointOfSale)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPointOfSaleByDeviceIdAsync(ByVal DeviceId As String)
            ' Same shape as the other one-argument Async overloads: it forwards to the
            ' two-argument form with no user state.
            Me.GetPointOfSaleByDeviceIdAsync(DeviceId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPointOfSaleByDeviceIdAsync(ByVal DeviceId As String, ByVal userState As Object)
            If (Me.GetPointOfSaleByDeviceIdOperationCompleted Is Nothing) Then
                Me.GetPointOfSaleByDeviceIdOperationCompleted = AddressOf Me.OnGetPointOfSaleByDeviceIdOperationCompleted
            End If
            Me.InvokeAsync("GetPointOfSaleByDeviceId", New Object() {DeviceId}, Me.GetPointOfSaleByDeviceIdOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPointOfSaleByDeviceIdOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPointOfSaleByDeviceIdCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPointOfSaleByDeviceIdCompleted(Me, New GetPointOfSaleByDeviceIdCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/notificationmsg/SaveMessage", RequestElementName:="SaveMessageRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveMessage(ByVal Notification As Notification) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
            ' Returns the string carried in the reply's Id element. Because CType of Nothing to
            ' String gives Nothing, a reply without that element yields Nothing rather than an
            ' exception.
            Dim results() As Object = Me.Invoke("SaveMessage", New Object() {Notification})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveMessageAsync(ByVal Notification As Notification)
            Me.SaveMessageAsync(Notification, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveMessageAsync(ByVal Notification As Notification, ByVal userState As Object)
            If (Me.SaveMessageOperationCompleted Is Nothing) Then
                Me.SaveMessageOperationCompleted = AddressOf Me.OnSaveMessageOperationCompleted
            End If
            Me.InvokeAsync("SaveMessage", New Object() {Notification}, Me.SaveMessageOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveMessageOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveMessageCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveMessageCompleted(Me, New SaveMessageCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/notificationmsg/GetMessages", RequestElementName:="GetMessagesRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMessages(ByVal SearchCriteria As NotificationSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("Notifications")> Notification()
            ' The reply's repeated Notifications elements are gathered into one Notification
            ' array, each item filled through the Notification and LocalizedText classes further
            ' down.
            Dim results() As Object = Me.Invoke("GetMessages", New Object() {SearchCriteria})
            Return CType(results(0),Notification())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetMessagesAsync(ByVal SearchCriteria As NotificationSearchCriteria)
            Me.GetMessagesAsync(SearchCriteria, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetMessagesAsync(ByVal SearchCriteria As NotificationSearchCriteria, ByVal userState As Object)
            ' GetMessages and GetNotifications both return Notification arrays, but each has its
            ' own callback field and Completed event. A handler attached to one never receives the
            ' other's results.
            If (Me.GetMessagesOperationCompleted Is Nothing) Then
                Me.GetMessagesOperationCompleted = AddressOf Me.OnGetMessagesOperationCompleted
            End If
            Me.InvokeAsync("GetMessages", New Object() {SearchCriteria}, Me.GetMessagesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetMessagesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetMessagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetMessagesCompleted(Me, New GetMessagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/notificationmsg/DeleteMessages", RequestElementName:="DeleteMessagesRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteMessages(<System.Xml.Serialization.XmlElementAttribute("Id")> ByVal Id() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' Id carries XmlElement("Id"), so the array is written flat as one Id element per
            ' string inside DeleteMessagesRequest, with no wrapping array element. For example,
            ' three ids produce three sibling Id elements. An empty array and Nothing both send a
            ' request with no Id element.
            Dim results() As Object = Me.Invoke("DeleteMessages", New Object() {Id})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub DeleteMessagesAsync(ByVal Id() As String)
            Me.DeleteMessagesAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub DeleteMessagesAsync(ByVal Id() As String, ByVal userState As Object)
            If (Me.DeleteMessagesOperationCompleted Is Nothing) Then
                Me.DeleteMessagesOperationCompleted = AddressOf Me.OnDeleteMessagesOperationCompleted
            End If
            Me.InvokeAsync("DeleteMessages", New Object() {Id}, Me.DeleteMessagesOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteMessagesOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteMessagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteMessagesCompleted(Me, New DeleteMessagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/notificationmsg/GetNotifications", RequestElementName:="GetNotificationsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNotifications(ByVal TimeStamp As Date) As <System.Xml.Serialization.XmlElementAttribute("Notifications")> Notification()
            ' TimeStamp is a value type, so it is always sent, written as an xsd:dateTime. Its
            ' Kind decides the zone text: Utc adds a Z, Local adds an offset and Unspecified adds
            ' neither.
            Dim results() As Object = Me.Invoke("GetNotifications", New Object() {TimeStamp})
            Return CType(results(0),Notification())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetNotificationsAsync(ByVal TimeStamp As Date)
            Me.GetNotificationsAsync(TimeStamp, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetNotificationsAsync(ByVal TimeStamp As Date, ByVal userState As Object)
            If (Me.GetNotificationsOperationCompleted Is Nothing) Then
                Me.GetNotificationsOperationCompleted = AddressOf Me.OnGetNotificationsOperationCompleted
            End If
            Me.InvokeAsync("GetNotifications", New Object() {TimeStamp}, Me.GetNotificationsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetNotificationsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetNotificationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetNotificationsCompleted(Me, New GetNotificationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/notificationmsg/SavePublicKeyList", RequestElementName:="SavePublicKeyListRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SavePublicKeyList(<System.Xml.Serialization.XmlElementAttribute("PublicKeys")> ByVal PublicKeys() As KeyListElement) As <System.Xml.Serialization.XmlElementAttribute("result")> Boolean
            ' PublicKeys is written flat as one PublicKeys element per KeyListElement, each with
            ' ExternalId and PublicKey children. The reply is read from a lower-case result
            ' element. XmlSerializer matches element names case-sensitively, so that spelling must
            ' match the reply exactly.
            Dim results() As Object = Me.Invoke("SavePublicKeyList", New Object() {PublicKeys})
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SavePublicKeyListAsync(ByVal PublicKeys() As KeyListElement)
            Me.SavePublicKeyListAsync(PublicKeys, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SavePublicKeyListAsync(ByVal PublicKeys() As KeyListElement, ByVal userState As Object)
            If (Me.SavePublicKeyListOperationCompleted Is Nothing) Then
                Me.SavePublicKeyListOperationCompleted = AddressOf Me.OnSavePublicKeyListOperationCompleted
            End If
            Me.InvokeAsync("SavePublicKeyList", New Object() {PublicKeys}, Me.SavePublicKeyListOperationCompleted, userState)
        End Sub
        
        Private Sub OnSavePublicKeyListOperationCompleted(ByVal arg As Object)
            If (Not (Me.SavePublicKeyListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SavePublicKeyListCompleted(Me, New SavePublicKeyListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/notificationmsg/GetPublicKeyList", RequestElementName:="GetPublicKeyListRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPublicKeyList(ByVal ExternalId As String) As <System.Xml.Serialization.XmlElementAttribute("PublicKeys")> KeyListElement()
            ' Sends one ExternalId string and returns a KeyListElement array built from the
            ' reply's repeated PublicKeys elements. This is the same element type that
            ' SavePublicKeyList sends, so an array read here can be passed back to it unchanged.
            Dim results() As Object = Me.Invoke("GetPublicKeyList", New Object() {ExternalId})
            Return CType(results(0),KeyListElement())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetPublicKeyListAsync(ByVal ExternalId As String)
            Me.GetPublicKeyListAsync(ExternalId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetPublicKeyListAsync(ByVal ExternalId As String, ByVal userState As Object)
            If (Me.GetPublicKeyListOperationCompleted Is Nothing) Then
                Me.GetPublicKeyListOperationCompleted = AddressOf Me.OnGetPublicKeyListOperationCompleted
            End If
            Me.InvokeAsync("GetPublicKeyList", New Object() {ExternalId}, Me.GetPublicKeyListOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPublicKeyListOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPublicKeyListCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPublicKeyListCompleted(Me, New GetPublicKeyListCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            ' Shadows hides the base method of the same name, and the call goes straight to the
            ' base. The base finds the pending asynchronous call started with this same userState
            ' object and aborts it, after which that call's Completed event arrives with Cancelled
            ' set.
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Returns True only when the URL's host is localhost, compared ignoring case, and its port
        ''' is at least 1024. For example, host LOCALHOST with port 8080 gives True. Host localhost
        ''' with no port gives False, because Uri then reports the scheme default of 80 for http.
        ''' </summary>
        Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            ' Nothing or String.Empty returns False before New Uri runs, since that constructor
            ' throws ArgumentNullException on Nothing.
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
            ' Any other text that is not an absolute URI makes this constructor throw
            ' UriFormatException, which the method lets reach its caller.
            Dim wsUri As System.Uri = New System.Uri(url)
            ' Both conditions must hold, so port 8080 on any other host also falls through to
            ' False.
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/soapheader"),  _
     System.Xml.Serialization.XmlRootAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/soapheader", IsNullable:=false)>  _
    Partial Public Class AuthenticationHeader
        Inherits System.Web.Services.Protocols.SoapHeader
        
        ''' <summary>
        ''' The proxy sends this class as the header named in its SoapHeader attributes.
        ''' XmlSerializer writes each of the four strings as a child element in the namespace given
        ''' on the class, and a field left as Nothing produces no element.
        ''' </summary>
        Private clientNameField As String
        
        Private workingClientNameField As String
        
        Private userNameField As String
        
        ''' <summary>
        ''' The value is sent in the header exactly as set here; this class does not transform it.
        ''' </summary>
        Private passwordField As String
        
        '''<remarks/>
        Public Property ClientName() As String
            Get
                Return Me.clientNameField
            End Get
            Set
                Me.clientNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WorkingClientName() As String
            Get
                Return Me.workingClientNameField
            End Get
            Set
                Me.workingClientNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Password() As String
            Get
                Return Me.passwordField
            End Get
            Set
                Me.passwordField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/commondata")>  _
    Partial Public Class KeyListElement
        
        ''' <summary>
        ''' One entry of a public key list, keyed by ExternalId. Both fields are plain strings, so
        ''' the code that fills PublicKey decides how the key is encoded.
        ''' </summary>
        Private externalIdField As String
        
        Private publicKeyField As String
        
        '''<remarks/>
        Public Property ExternalId() As String
            Get
                Return Me.externalIdField
            End Get
            Set
                Me.externalIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PublicKey() As String
            Get
                Return Me.publicKeyField
            End Get
            Set
                Me.publicKeyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Partial Public Class NotificationSearchCriteria
        
        ''' <summary>
        ''' Holds the filter that GetMessages sends. Reference-type fields such as Id, Name and
        ''' Recipients are omitted from the request when Nothing. The value-type fields have paired
        ''' Specified flags so an unset filter differs from a real value such as the enum's zero
        ''' member or Date's default.
        ''' </summary>
        Private idField As String
        
        Private nameField As String
        
        Private severityField As SeverityTypeEnum
        
        ''' <summary>
        ''' XmlSerializer writes Severity only when this flag is True, and sets the flag to True
        ''' when it reads a Severity element. For example, setting Severity while leaving
        ''' SeveritySpecified False sends no Severity element at all.
        ''' </summary>
        Private severityFieldSpecified As Boolean
        
        Private validFromField As Date
        
        Private validFromFieldSpecified As Boolean
        
        Private validToField As Date
        
        Private validToFieldSpecified As Boolean
        
        Private languageCodeField As LanguageCodeEnum
        
        Private languageCodeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Written flat as one Recipients element per string; Nothing and an empty array both send
        ''' none.
        ''' </summary>
        Private recipientsField() As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Severity() As SeverityTypeEnum
            Get
                Return Me.severityField
            End Get
            Set
                Me.severityField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SeveritySpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself off the wire. The serializer links it to
                ' Severity by the Specified suffix on the property name, so renaming either
                ' property breaks the pairing.
                Return Me.severityFieldSpecified
            End Get
            Set
                Me.severityFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValidFrom() As Date
            Get
                Return Me.validFromField
            End Get
            Set
                Me.validFromField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValidFromSpecified() As Boolean
            Get
                Return Me.validFromFieldSpecified
            End Get
            Set
                Me.validFromFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValidTo() As Date
            Get
                Return Me.validToField
            End Get
            Set
                Me.validToField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValidToSpecified() As Boolean
            Get
                Return Me.validToFieldSpecified
            End Get
            Set
                Me.validToFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LanguageCode() As LanguageCodeEnum
            Get
                Return Me.languageCodeField
            End Get
            Set
                Me.languageCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LanguageCodeSpecified() As Boolean
            Get
                Return Me.languageCodeFieldSpecified
            End Get
            Set
                Me.languageCodeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Partial Public Class Notification
        
        ''' <summary>
        ''' Notification is the record that SaveMessage sends and that GetMessages and
        ''' GetNotifications return. It has no Specified flags, so Severity, ValidFrom and ValidTo
        ''' are written on every serialization. A Notification whose dates were never set sends
        ''' Date's default value.
        ''' </summary>
        Private idField As String
        
        Private nameField As String
        
        ''' <summary>
        ''' Holds one LocalizedText per entry, written as repeated Description elements. Nothing in
        ''' this class prevents two entries with the same language code.
        ''' </summary>
        Private descriptionField() As LocalizedText
        
        Private severityField As SeverityTypeEnum
        
        Private validFromField As Date
        
        Private validToField As Date
        
        Private recipientsField() As String
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Description")>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Severity() As SeverityTypeEnum
            Get
                Return Me.severityField
            End Get
            Set
                Me.severityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValidFrom() As Date
            Get
                Return Me.validFromField
            End Get
            Set
                Me.validFromField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValidTo() As Date
            Get
                Return Me.validToField
            End Get
            Set
                Me.validToField = value
            End Set
        End Property
        
        '''<remarks/>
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
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/commondata")>  _
    Partial Public Class LocalizedText
        
        ''' <summary>
        ''' Pairs a text with its language, for the Description arrays of Notification and
        ''' PointOfSale. LanguageCode is a value type with no Specified flag, so it is always
        ''' written, and it carries the enum's zero value when never set.
        ''' </summary>
        Private languageCodeField As LanguageCodeEnum
        
        Private textField As String
        
        '''<remarks/>
        Public Property LanguageCode() As LanguageCodeEnum
            Get
                Return Me.languageCodeField
            End Get
            Set
                Me.languageCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Text() As String
            Get
                Return Me.textField
            End Get
            Set
                Me.textField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationmsg")>  _
    Partial Public Class PointOfSaleSearchCriteria
        
        ''' <summary>
        ''' Holds the filter that GetPointOfSalesAsync sends. SalesChannelIds is written as repeated
        ''' SalesChannelIds elements, one per id, and Nothing or an empty array sends none.
        ''' </summary>
        Private salesChannelIdsField() As String
        
        Private nameField As String
        
        Private activeField As Boolean
        
        ''' <summary>
        ''' Without this flag, an Active of False could not be told apart from no filter. For
        ''' example, Active False with ActiveSpecified True sends an Active element containing
        ''' false, while ActiveSpecified False sends none whatever Active holds.
        ''' </summary>
        Private activeFieldSpecified As Boolean
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("SalesChannelIds")>  _
        Public Property SalesChannelIds() As String()
            Get
                Return Me.salesChannelIdsField
            End Get
            Set
                Me.salesChannelIdsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ActiveSpecified() As Boolean
            Get
                Return Me.activeFieldSpecified
            End Get
            Set
                Me.activeFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Partial Public Class PosMapItem
        
        ''' <summary>
        ''' One entry of a point of sale's ContractorPosMap array, linking a contractor id and a
        ''' cash desk id with an external id and a private key string. All four are strings and are
        ''' left out of the XML when Nothing.
        ''' </summary>
        Private contractorIdField As String
        
        Private cashDeskIdField As String
        
        Private externalIdField As String
        
        Private privateKeyField As String
        
        '''<remarks/>
        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set
                Me.contractorIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CashDeskId() As String
            Get
                Return Me.cashDeskIdField
            End Get
            Set
                Me.cashDeskIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExternalId() As String
            Get
                Return Me.externalIdField
            End Get
            Set
                Me.externalIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PrivateKey() As String
            Get
                Return Me.privateKeyField
            End Get
            Set
                Me.privateKeyField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/configurationdata")>  _
    Partial Public Class PointOfSale
        
        ''' <summary>
        ''' PointOfSale is the type GetPointOfSaleByDeviceId returns. It nests three arrays,
        ''' Properties, ContractorPosMap and Description, and each is written flat as repeated
        ''' elements under its own name.
        ''' </summary>
        Private idField As String
        
        Private salesChannelIdField As String
        
        Private nameField As String
        
        Private propertiesField() As [Property]
        
        Private contractorPosMapField() As PosMapItem
        
        Private posTypeField As PosTypeEnum
        
        ''' <summary>
        ''' Must be set to True together with PosType, or the type is dropped from the XML. After a
        ''' read, it tells whether the reply contained a PosType element.
        ''' </summary>
        Private posTypeFieldSpecified As Boolean
        
        Private deviceIdField As String
        
        ''' <summary>
        ''' Active has no Specified flag here, unlike in PointOfSaleSearchCriteria, so it is written
        ''' on every serialization. A PointOfSale built without setting it sends false.
        ''' </summary>
        Private activeField As Boolean
        
        Private descriptionField() As LocalizedText
        
        Private countryCodeField As CountryCodeEnum
        
        ''' <summary>
        ''' Works like PosTypeSpecified: CountryCode reaches the XML only while this is True, and
        ''' reading a CountryCode element sets it.
        ''' </summary>
        Private countryCodeFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SalesChannelId() As String
            Get
                Return Me.salesChannelIdField
            End Get
            Set
                Me.salesChannelIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Properties")>  _
        Public Property Properties() As [Property]()
            Get
                Return Me.propertiesField
            End Get
            Set
                Me.propertiesField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ContractorPosMap")>  _
        Public Property ContractorPosMap() As PosMapItem()
            Get
                Return Me.contractorPosMapField
            End Get
            Set
                Me.contractorPosMapField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PosType() As PosTypeEnum
            Get
                Return Me.posTypeField
            End Get
            Set
                Me.posTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PosTypeSpecified() As Boolean
            Get
                Return Me.posTypeFieldSpecified
            End Get
            Set
                Me.posTypeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property DeviceId() As String
            Get
                Return Me.deviceIdField
            End Get
            Set
                Me.deviceIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("Description")>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CountryCode() As CountryCodeEnum
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountryCodeSpecified() As Boolean
            Get
                Return Me.countryCodeFieldSpecified
            End Get
            Set
                Me.countryCodeFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/management/v10/commondata")>  _
    Partial Public Class [Property]
        
        ''' <summary>
        ''' The square brackets let the class use Property, a Visual Basic keyword, as its name.
        ''' Each instance is one Key and Value string pair, and nothing here stops
        ''' PointOfSale.Properties from holding repeated keys.
        ''' </summary>
        Private keyField As String
        
        Private valueField As String
        
        '''<remarks/>
        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
End Namespace
