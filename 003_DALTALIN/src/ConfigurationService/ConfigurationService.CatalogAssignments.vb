' Client-side SOAP proxy operations that read and replace the links between catalogs, sales
' channels, organizations, destinations and destination catalogs held by a remote configuration
' service. Each operation has three public entry points. A blocking function passes its arguments
' to the inherited Invoke and casts the first result. A short Async overload forwards with no user
' state. A full Async overload caches a completion delegate in a per-operation field, starts
' InvokeAsync, and later has a private On...Completed handler wrap the library's
' InvokeCompletedEventArgs in the operation's own event arguments and raise its Completed event.
' Every call sends the current value of the AuthenticationHeaderValue member as a SOAP header.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConfigurationService
    
    Partial Public Class ConfigurationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' SoapHeaderAttribute names the member whose value is serialized into the request header,
        ''' matched by this exact string, so renaming that member breaks every operation here. The
        ''' document/literal wrapped style puts the parameters as child elements of one request
        ''' element. For example, SalesChannelId "S1" and CatalogId {"C1","C2"} produce a
        ''' SetAssignedCatalogsOfSalesChannelRequest element holding SalesChannelId, then two
        ''' sibling CatalogId elements with no enclosing array element, because of the
        ''' XmlElementAttribute on the array. The reply's Result element is read back as the
        ''' Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedCatalogsOfSa"& _ 
            "lesChannel", RequestElementName:="SetAssignedCatalogsOfSalesChannelRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetAssignedCatalogsOfSalesChannel(ByVal SalesChannelId As String, <System.Xml.Serialization.XmlElementAttribute("CatalogId")> ByVal CatalogId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' The string passed to Invoke must equal this method's name, because the base class
            ' uses it to find this method's SOAP and XML attributes. The object array is matched
            ' to the parameters by position, so its order must follow the declaration order.
            Dim results() As Object = Me.Invoke("SetAssignedCatalogsOfSalesChannel", New Object() {SalesChannelId, CatalogId})
            ' A SOAP fault makes Invoke throw before this line, so reaching it means a response
            ' was parsed. Slot 0 holds the deserialized Result element, which is unboxed to
            ' Boolean here.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Passes Nothing as userState. Callers who start overlapping calls and need to tell their
        ''' completions apart should use the overload that takes a state object.
        ''' </summary>
        Public Overloads Sub SetAssignedCatalogsOfSalesChannelAsync(ByVal SalesChannelId As String, ByVal CatalogId() As String)
            Me.SetAssignedCatalogsOfSalesChannelAsync(SalesChannelId, CatalogId, Nothing)
        End Sub
        
        Public Overloads Sub SetAssignedCatalogsOfSalesChannelAsync(ByVal SalesChannelId As String, ByVal CatalogId() As String, ByVal userState As Object)
            ' The delegate is created on the first asynchronous call on this proxy instance and
            ' reused afterwards. Every later call for this operation shares the same handler and
            ' only the userState differs.
            If (Me.SetAssignedCatalogsOfSalesChannelOperationCompleted Is Nothing) Then
                Me.SetAssignedCatalogsOfSalesChannelOperationCompleted = AddressOf Me.OnSetAssignedCatalogsOfSalesChannelOperationCompleted
            End If
            ' InvokeAsync returns at once. When the exchange ends, the base class calls the cached
            ' delegate through the asynchronous operation it created for this call, so with a UI
            ' synchronization context the handler runs on the thread that started the call.
            ' userState is handed back unchanged in the event arguments.
            Me.InvokeAsync("SetAssignedCatalogsOfSalesChannel", New Object() {SalesChannelId, CatalogId}, Me.SetAssignedCatalogsOfSalesChannelOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetAssignedCatalogsOfSalesChannelOperationCompleted(ByVal arg As Object)
            ' SetAssignedCatalogsOfSalesChannelCompletedEvent is the hidden backing field that
            ' Visual Basic generates for the event. Testing it skips building event arguments when
            ' no handler is subscribed.
            If (Not (Me.SetAssignedCatalogsOfSalesChannelCompletedEvent) Is Nothing) Then
                ' The base class passes an InvokeCompletedEventArgs here. Results holds the
                ' response array, Error holds the exception on failure or Nothing, and Cancelled
                ' and UserState describe how and for whom the call ended.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed arguments receive the raw results array, and reading the Boolean from
                ' it is left to that class. Failures are not thrown here; they arrive through the
                ' Error value instead.
                RaiseEvent SetAssignedCatalogsOfSalesChannelCompleted(Me, New SetAssignedCatalogsOfSalesChannelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The XmlElementAttribute on the return value means each catalog in the reply is its own
        ''' Catalogs element directly under the response wrapper. For example, three such elements
        ''' deserialize into a Catalog array of length 3, in document order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedCatalogsOfSa"& _ 
            "lesChannel", RequestElementName:="GetAssignedCatalogsOfSalesChannelRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedCatalogsOfSalesChannel(ByVal SalesChannelId As String) As <System.Xml.Serialization.XmlElementAttribute("Catalogs")> Catalog()
            ' This operation takes only the sales channel id, so the argument array holds a single
            ' element.
            Dim results() As Object = Me.Invoke("GetAssignedCatalogsOfSalesChannel", New Object() {SalesChannelId})
            ' Slot 0 already holds the deserialized Catalog array. The cast only retypes the
            ' reference and does not convert elements.
            Return CType(results(0),Catalog())
        End Function
        
        Public Overloads Sub GetAssignedCatalogsOfSalesChannelAsync(ByVal SalesChannelId As String)
            Me.GetAssignedCatalogsOfSalesChannelAsync(SalesChannelId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Follows the same pattern as the other full Async overloads, with its own cached delegate
        ''' field, so completions of this operation never reach another operation's event.
        ''' </summary>
        Public Overloads Sub GetAssignedCatalogsOfSalesChannelAsync(ByVal SalesChannelId As String, ByVal userState As Object)
            If (Me.GetAssignedCatalogsOfSalesChannelOperationCompleted Is Nothing) Then
                Me.GetAssignedCatalogsOfSalesChannelOperationCompleted = AddressOf Me.OnGetAssignedCatalogsOfSalesChannelOperationCompleted
            End If
            ' The one-element argument array must match the single SalesChannelId parameter of the
            ' blocking function that carries the SOAP attributes.
            Me.InvokeAsync("GetAssignedCatalogsOfSalesChannel", New Object() {SalesChannelId}, Me.GetAssignedCatalogsOfSalesChannelOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAssignedCatalogsOfSalesChannelOperationCompleted(ByVal arg As Object)
            ' The test uses the backing field of GetAssignedCatalogsOfSalesChannelCompleted, so a
            ' subscriber must attach before the reply arrives to be notified.
            If (Not (Me.GetAssignedCatalogsOfSalesChannelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The completion arguments are built from the raw Results, Error, Cancelled and
                ' UserState, so a caller must check Error before using the catalogs.
                RaiseEvent GetAssignedCatalogsOfSalesChannelCompleted(Me, New GetAssignedCatalogsOfSalesChannelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This mirrors the sales-channel-to-catalog operation from the catalog side. One CatalogId
        ''' is sent, followed by one SalesChannelId element per array entry. For example,
        ''' {"S1","S2","S3"} yields three SalesChannelId siblings after the CatalogId element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedSalesChannel"& _ 
            "sOfCatalog", RequestElementName:="SetAssignedSalesChannelsOfCatalogRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetAssignedSalesChannelsOfCatalog(ByVal CatalogId As String, <System.Xml.Serialization.XmlElementAttribute("SalesChannelId")> ByVal SalesChannelId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' Both parameters are strings, so the compiler cannot catch a swap. Listing
            ' SalesChannelId before CatalogId would send the catalog id where channel ids are
            ' expected.
            Dim results() As Object = Me.Invoke("SetAssignedSalesChannelsOfCatalog", New Object() {CatalogId, SalesChannelId})
            ' The Boolean comes from the Result element of the response, exactly as for the other
            ' Set operations.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SetAssignedSalesChannelsOfCatalogAsync(ByVal CatalogId As String, ByVal SalesChannelId() As String)
            Me.SetAssignedSalesChannelsOfCatalogAsync(CatalogId, SalesChannelId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same two arguments as the blocking call plus userState, which is echoed back
        ''' in the completion arguments.
        ''' </summary>
        Public Overloads Sub SetAssignedSalesChannelsOfCatalogAsync(ByVal CatalogId As String, ByVal SalesChannelId() As String, ByVal userState As Object)
            If (Me.SetAssignedSalesChannelsOfCatalogOperationCompleted Is Nothing) Then
                Me.SetAssignedSalesChannelsOfCatalogOperationCompleted = AddressOf Me.OnSetAssignedSalesChannelsOfCatalogOperationCompleted
            End If
            ' The operation name string must match the blocking function's name for the base class
            ' to find the serialization attributes.
            Me.InvokeAsync("SetAssignedSalesChannelsOfCatalog", New Object() {CatalogId, SalesChannelId}, Me.SetAssignedSalesChannelsOfCatalogOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetAssignedSalesChannelsOfCatalogOperationCompleted(ByVal arg As Object)
            ' Handlers attached to SetAssignedSalesChannelsOfCatalogCompleted after the call ends
            ' are not invoked for it, because the check happens once when the reply is processed.
            If (Not (Me.SetAssignedSalesChannelsOfCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetAssignedSalesChannelsOfCatalogCompleted(Me, New SetAssignedSalesChannelsOfCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Each returned sales channel is a separate SalesChannels element directly under the
        ''' response wrapper, collected into the SalesChannel array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedSalesChannel"& _ 
            "sOfCatalog", RequestElementName:="GetAssignedSalesChannelsOfCatalogRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedSalesChannelsOfCatalog(ByVal CatalogId As String) As <System.Xml.Serialization.XmlElementAttribute("SalesChannels")> SalesChannel()
            Dim results() As Object = Me.Invoke("GetAssignedSalesChannelsOfCatalog", New Object() {CatalogId})
            ' A reference cast of the already deserialized array, with no per-element conversion.
            Return CType(results(0),SalesChannel())
        End Function
        
        Public Overloads Sub GetAssignedSalesChannelsOfCatalogAsync(ByVal CatalogId As String)
            Me.GetAssignedSalesChannelsOfCatalogAsync(CatalogId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Shares the lazy delegate caching used by every other full Async overload in this class.
        ''' </summary>
        Public Overloads Sub GetAssignedSalesChannelsOfCatalogAsync(ByVal CatalogId As String, ByVal userState As Object)
            If (Me.GetAssignedSalesChannelsOfCatalogOperationCompleted Is Nothing) Then
                Me.GetAssignedSalesChannelsOfCatalogOperationCompleted = AddressOf Me.OnGetAssignedSalesChannelsOfCatalogOperationCompleted
            End If
            Me.InvokeAsync("GetAssignedSalesChannelsOfCatalog", New Object() {CatalogId}, Me.GetAssignedSalesChannelsOfCatalogOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAssignedSalesChannelsOfCatalogOperationCompleted(ByVal arg As Object)
            ' Nothing is raised when no handler is attached, and the result of the call is then
            ' dropped.
            If (Not (Me.GetAssignedSalesChannelsOfCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAssignedSalesChannelsOfCatalogCompleted(Me, New GetAssignedSalesChannelsOfCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one CatalogId followed by one OrganizationId element per array entry. For example,
        ''' {"O1","O2"} produces two OrganizationId siblings, and the reply's Result element becomes
        ''' the returned Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetInvitedOrganization"& _ 
            "sOfCatalog", RequestElementName:="SetInvitedOrganizationsOfCatalogRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetInvitedOrganizationsOfCatalog(ByVal CatalogId As String, <System.Xml.Serialization.XmlElementAttribute("OrganizationId")> ByVal OrganizationId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' The positional order CatalogId, OrganizationId must stay aligned with the parameter
            ' list above.
            Dim results() As Object = Me.Invoke("SetInvitedOrganizationsOfCatalog", New Object() {CatalogId, OrganizationId})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SetInvitedOrganizationsOfCatalogAsync(ByVal CatalogId As String, ByVal OrganizationId() As String)
            Me.SetInvitedOrganizationsOfCatalogAsync(CatalogId, OrganizationId, Nothing)
        End Sub
        
        Public Overloads Sub SetInvitedOrganizationsOfCatalogAsync(ByVal CatalogId As String, ByVal OrganizationId() As String, ByVal userState As Object)
            If (Me.SetInvitedOrganizationsOfCatalogOperationCompleted Is Nothing) Then
                Me.SetInvitedOrganizationsOfCatalogOperationCompleted = AddressOf Me.OnSetInvitedOrganizationsOfCatalogOperationCompleted
            End If
            ' Starts the call without blocking. The outcome is reported only through
            ' SetInvitedOrganizationsOfCatalogCompleted.
            Me.InvokeAsync("SetInvitedOrganizationsOfCatalog", New Object() {CatalogId, OrganizationId}, Me.SetInvitedOrganizationsOfCatalogOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetInvitedOrganizationsOfCatalogOperationCompleted(ByVal arg As Object)
            ' Skips creating the typed arguments when no one listens to
            ' SetInvitedOrganizationsOfCatalogCompleted.
            If (Not (Me.SetInvitedOrganizationsOfCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetInvitedOrganizationsOfCatalogCompleted(Me, New SetInvitedOrganizationsOfCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Each organization in the reply is its own Organizations element, deserialized into one
        ''' entry of the Organization array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetInvitedOrganization"& _ 
            "sOfCatalog", RequestElementName:="GetInvitedOrganizationsOfCatalogRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetInvitedOrganizationsOfCatalog(ByVal CatalogId As String) As <System.Xml.Serialization.XmlElementAttribute("Organizations")> Organization()
            Dim results() As Object = Me.Invoke("GetInvitedOrganizationsOfCatalog", New Object() {CatalogId})
            ' Slot 0 is the Organization array produced by deserialization, retyped here without
            ' copying elements.
            Return CType(results(0),Organization())
        End Function
        
        Public Overloads Sub GetInvitedOrganizationsOfCatalogAsync(ByVal CatalogId As String)
            Me.GetInvitedOrganizationsOfCatalogAsync(CatalogId, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState lets a caller pair each GetInvitedOrganizationsOfCatalogCompleted event with
        ''' the catalog it asked about.
        ''' </summary>
        Public Overloads Sub GetInvitedOrganizationsOfCatalogAsync(ByVal CatalogId As String, ByVal userState As Object)
            If (Me.GetInvitedOrganizationsOfCatalogOperationCompleted Is Nothing) Then
                Me.GetInvitedOrganizationsOfCatalogOperationCompleted = AddressOf Me.OnGetInvitedOrganizationsOfCatalogOperationCompleted
            End If
            Me.InvokeAsync("GetInvitedOrganizationsOfCatalog", New Object() {CatalogId}, Me.GetInvitedOrganizationsOfCatalogOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetInvitedOrganizationsOfCatalogOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetInvitedOrganizationsOfCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetInvitedOrganizationsOfCatalogCompleted(Me, New GetInvitedOrganizationsOfCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This operation declares no parameters, so the request body is an empty
        ''' GetCatalogInvitationsRequest element plus the authentication header. Which catalogs come
        ''' back is therefore decided entirely on the service side. Replies use repeated Catalogs
        ''' elements, like the assigned-catalog query.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetCatalogInvitations",  _
            RequestElementName:="GetCatalogInvitationsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCatalogInvitations() As <System.Xml.Serialization.XmlElementAttribute("Catalogs")> Catalog()
            ' In Visual Basic the array size is given as the upper bound, so New Object(-1) {} is
            ' a zero-length array, matching zero parameters.
            Dim results() As Object = Me.Invoke("GetCatalogInvitations", New Object(-1) {})
            Return CType(results(0),Catalog())
        End Function
        
        ''' <summary>
        ''' The only argument of the full overload is userState, so this overload forwards Nothing
        ''' alone.
        ''' </summary>
        Public Overloads Sub GetCatalogInvitationsAsync()
            Me.GetCatalogInvitationsAsync(Nothing)
        End Sub
        
        Public Overloads Sub GetCatalogInvitationsAsync(ByVal userState As Object)
            If (Me.GetCatalogInvitationsOperationCompleted Is Nothing) Then
                Me.GetCatalogInvitationsOperationCompleted = AddressOf Me.OnGetCatalogInvitationsOperationCompleted
            End If
            ' Passes the same zero-length argument array as the blocking call, together with the
            ' cached completion delegate.
            Me.InvokeAsync("GetCatalogInvitations", New Object(-1) {}, Me.GetCatalogInvitationsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCatalogInvitationsOperationCompleted(ByVal arg As Object)
            ' Uses the backing field of GetCatalogInvitationsCompleted to skip work when no
            ' handler is attached.
            If (Not (Me.GetCatalogInvitationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetCatalogInvitationsCompleted(Me, New GetCatalogInvitationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one OrganizationId followed by one DestinationId element per array entry. For
        ''' example, {"D1"} yields a single DestinationId element, and the reply's Result element
        ''' becomes the returned Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedDestination"& _ 
            "sOfOrganization", RequestElementName:="SetAssignedDestinationsOfOrganizationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetAssignedDestinationsOfOrganization(ByVal OrganizationId As String, <System.Xml.Serialization.XmlElementAttribute("DestinationId")> ByVal DestinationId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' The argument order OrganizationId, DestinationId must match the declaration order,
            ' since both are strings and a swap would go unnoticed.
            Dim results() As Object = Me.Invoke("SetAssignedDestinationsOfOrganization", New Object() {OrganizationId, DestinationId})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SetAssignedDestinationsOfOrganizationAsync(ByVal OrganizationId As String, ByVal DestinationId() As String)
            Me.SetAssignedDestinationsOfOrganizationAsync(OrganizationId, DestinationId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Takes the same two arguments as the blocking function plus a userState that is returned
        ''' in the completion arguments.
        ''' </summary>
        Public Overloads Sub SetAssignedDestinationsOfOrganizationAsync(ByVal OrganizationId As String, ByVal DestinationId() As String, ByVal userState As Object)
            If (Me.SetAssignedDestinationsOfOrganizationOperationCompleted Is Nothing) Then
                Me.SetAssignedDestinationsOfOrganizationOperationCompleted = AddressOf Me.OnSetAssignedDestinationsOfOrganizationOperationCompleted
            End If
            ' The operation name string must stay identical to the blocking function's name.
            Me.InvokeAsync("SetAssignedDestinationsOfOrganization", New Object() {OrganizationId, DestinationId}, Me.SetAssignedDestinationsOfOrganizationOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetAssignedDestinationsOfOrganizationOperationCompleted(ByVal arg As Object)
            ' Nothing is raised, and the outcome is dropped, when
            ' SetAssignedDestinationsOfOrganizationCompleted has no handler.
            If (Not (Me.SetAssignedDestinationsOfOrganizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetAssignedDestinationsOfOrganizationCompleted(Me, New SetAssignedDestinationsOfOrganizationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Each destination in the reply is its own Destinations element, gathered into the
        ''' Destination array in document order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedDestination"& _ 
            "sOfOrganization", RequestElementName:="GetAssignedDestinationsOfOrganizationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedDestinationsOfOrganization(ByVal OrganizationId As String) As <System.Xml.Serialization.XmlElementAttribute("Destinations")> Destination()
            Dim results() As Object = Me.Invoke("GetAssignedDestinationsOfOrganization", New Object() {OrganizationId})
            ' Retypes the deserialized Destination array held in slot 0.
            Return CType(results(0),Destination())
        End Function
        
        Public Overloads Sub GetAssignedDestinationsOfOrganizationAsync(ByVal OrganizationId As String)
            Me.GetAssignedDestinationsOfOrganizationAsync(OrganizationId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Reuses one cached delegate for every asynchronous call of this operation on the
        ''' instance.
        ''' </summary>
        Public Overloads Sub GetAssignedDestinationsOfOrganizationAsync(ByVal OrganizationId As String, ByVal userState As Object)
            If (Me.GetAssignedDestinationsOfOrganizationOperationCompleted Is Nothing) Then
                Me.GetAssignedDestinationsOfOrganizationOperationCompleted = AddressOf Me.OnGetAssignedDestinationsOfOrganizationOperationCompleted
            End If
            Me.InvokeAsync("GetAssignedDestinationsOfOrganization", New Object() {OrganizationId}, Me.GetAssignedDestinationsOfOrganizationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAssignedDestinationsOfOrganizationOperationCompleted(ByVal arg As Object)
            ' Checks the backing field of GetAssignedDestinationsOfOrganizationCompleted before
            ' building event arguments.
            If (Not (Me.GetAssignedDestinationsOfOrganizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAssignedDestinationsOfOrganizationCompleted(Me, New GetAssignedDestinationsOfOrganizationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one SalesChannelId followed by one DestinationCatalogId element per array entry.
        ''' For example, {"DC1","DC2"} yields two DestinationCatalogId siblings, and the reply's
        ''' Result element becomes the returned Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedDestination"& _ 
            "CatalogsOfSalesChannel", RequestElementName:="SetAssignedDestinationCatalogsOfSalesChannelRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetAssignedDestinationCatalogsOfSalesChannel(ByVal SalesChannelId As String, <System.Xml.Serialization.XmlElementAttribute("DestinationCatalogId")> ByVal DestinationCatalogId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' The argument order SalesChannelId, DestinationCatalogId must follow the parameter
            ' list above.
            Dim results() As Object = Me.Invoke("SetAssignedDestinationCatalogsOfSalesChannel", New Object() {SalesChannelId, DestinationCatalogId})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SetAssignedDestinationCatalogsOfSalesChannelAsync(ByVal SalesChannelId As String, ByVal DestinationCatalogId() As String)
            Me.SetAssignedDestinationCatalogsOfSalesChannelAsync(SalesChannelId, DestinationCatalogId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Same lazy-delegate pattern; userState is returned unchanged with the completion.
        ''' </summary>
        Public Overloads Sub SetAssignedDestinationCatalogsOfSalesChannelAsync(ByVal SalesChannelId As String, ByVal DestinationCatalogId() As String, ByVal userState As Object)
            If (Me.SetAssignedDestinationCatalogsOfSalesChannelOperationCompleted Is Nothing) Then
                Me.SetAssignedDestinationCatalogsOfSalesChannelOperationCompleted = AddressOf Me.OnSetAssignedDestinationCatalogsOfSalesChannelOperationCompleted
            End If
            ' The operation name string must match SetAssignedDestinationCatalogsOfSalesChannel
            ' exactly.
            Me.InvokeAsync("SetAssignedDestinationCatalogsOfSalesChannel", New Object() {SalesChannelId, DestinationCatalogId}, Me.SetAssignedDestinationCatalogsOfSalesChannelOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetAssignedDestinationCatalogsOfSalesChannelOperationCompleted(ByVal arg As Object)
            ' Skips work when no handler is attached to
            ' SetAssignedDestinationCatalogsOfSalesChannelCompleted.
            If (Not (Me.SetAssignedDestinationCatalogsOfSalesChannelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetAssignedDestinationCatalogsOfSalesChannelCompleted(Me, New SetAssignedDestinationCatalogsOfSalesChannelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Each destination catalog in the reply is its own DestinationCatalogs element,
        ''' deserialized into one entry of the DestinationCatalog array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedDestination"& _ 
            "CatalogsOfSalesChannel", RequestElementName:="GetAssignedDestinationCatalogsOfSalesChannelRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedDestinationCatalogsOfSalesChannel(ByVal SalesChannelId As String) As <System.Xml.Serialization.XmlElementAttribute("DestinationCatalogs")> DestinationCatalog()
            Dim results() As Object = Me.Invoke("GetAssignedDestinationCatalogsOfSalesChannel", New Object() {SalesChannelId})
            ' Retypes the deserialized DestinationCatalog array held in slot 0.
            Return CType(results(0),DestinationCatalog())
        End Function
        
        Public Overloads Sub GetAssignedDestinationCatalogsOfSalesChannelAsync(ByVal SalesChannelId As String)
            Me.GetAssignedDestinationCatalogsOfSalesChannelAsync(SalesChannelId, Nothing)
        End Sub
        
        ''' <summary>
        ''' Caches the completion delegate on first use and reuses it for later calls of this
        ''' operation.
        ''' </summary>
        Public Overloads Sub GetAssignedDestinationCatalogsOfSalesChannelAsync(ByVal SalesChannelId As String, ByVal userState As Object)
            If (Me.GetAssignedDestinationCatalogsOfSalesChannelOperationCompleted Is Nothing) Then
                Me.GetAssignedDestinationCatalogsOfSalesChannelOperationCompleted = AddressOf Me.OnGetAssignedDestinationCatalogsOfSalesChannelOperationCompleted
            End If
            Me.InvokeAsync("GetAssignedDestinationCatalogsOfSalesChannel", New Object() {SalesChannelId}, Me.GetAssignedDestinationCatalogsOfSalesChannelOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAssignedDestinationCatalogsOfSalesChannelOperationCompleted(ByVal arg As Object)
            ' Uses the backing field of GetAssignedDestinationCatalogsOfSalesChannelCompleted to
            ' skip work when no handler is attached.
            If (Not (Me.GetAssignedDestinationCatalogsOfSalesChannelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAssignedDestinationCatalogsOfSalesChannelCompleted(Me, New GetAssignedDestinationCatalogsOfSalesChannelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' This is the only operation here with four parameters. It sends SalesChannelParentId,
        ''' then one SalesChannelChildId element per child, then SharingType written as the XML text
        ''' of the enum member, then Bidirectional as the xsd boolean text "true" or "false". For
        ''' example, parent "P", children {"A","B"} and Bidirectional True produce one parent
        ''' element, two child elements, the sharing type and "true".
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedSalesChannel"& _ 
            "sOfSalesChannel", RequestElementName:="SetAssignedSalesChannelsOfSalesChannelRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetAssignedSalesChannelsOfSalesChannel(ByVal SalesChannelParentId As String, <System.Xml.Serialization.XmlElementAttribute("SalesChannelChildId")> ByVal SalesChannelChildId() As String, ByVal SharingType As SalesChannelSharingTypeEnum, ByVal Bidirectional As Boolean) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' All four values must stay in declaration order. SharingType is placed in the array
            ' as the enum value itself, not as its number, so the serializer can write its XML
            ' name.
            Dim results() As Object = Me.Invoke("SetAssignedSalesChannelsOfSalesChannel", New Object() {SalesChannelParentId, SalesChannelChildId, SharingType, Bidirectional})
            ' The Boolean is read from the response's Result element, as in the other Set
            ' operations.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Forwards all four arguments unchanged and adds Nothing as userState.
        ''' </summary>
        Public Overloads Sub SetAssignedSalesChannelsOfSalesChannelAsync(ByVal SalesChannelParentId As String, ByVal SalesChannelChildId() As String, ByVal SharingType As SalesChannelSharingTypeEnum, ByVal Bidirectional As Boolean)
            Me.SetAssignedSalesChannelsOfSalesChannelAsync(SalesChannelParentId, SalesChannelChildId, SharingType, Bidirectional, Nothing)
        End Sub
        
        ''' <summary>
        ''' Accepts the same four arguments as the blocking call plus userState for matching the
        ''' completion to this call.
        ''' </summary>
        Public Overloads Sub SetAssignedSalesChannelsOfSalesChannelAsync(ByVal SalesChannelParentId As String, ByVal SalesChannelChildId() As String, ByVal SharingType As SalesChannelSharingTypeEnum, ByVal Bidirectional As Boolean, ByVal userState As Object)
            ' The cached delegate points to
            ' OnSetAssignedSalesChannelsOfSalesChannelOperationCompleted, which follows the same
            ' pattern as the other completion handlers.
            If (Me.SetAssignedSalesChannelsOfSalesChannelOperationCompleted Is Nothing) Then
                Me.SetAssignedSalesChannelsOfSalesChannelOperationCompleted = AddressOf Me.OnSetAssignedSalesChannelsOfSalesChannelOperationCompleted
            End If
            ' Uses the same four-element argument array as the blocking call, so any change to the
            ' parameter order must be made in both places.
            Me.InvokeAsync("SetAssignedSalesChannelsOfSalesChannel", New Object() {SalesChannelParentId, SalesChannelChildId, SharingType, Bidirectional}, Me.SetAssignedSalesChannelsOfSalesChannelOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
