' Provides a SOAP client for one management endpoint, covering user, chip type, identification
' issuer and sales channel operations plus the asynchronous entry points of the
' assigned-contractors lookup. Each operation follows the same shape: a synchronous function sends
' one wrapped document/literal request through the base class Invoke and casts the first result
' slot to its return type. Beside it, a pair of Async overloads start the same call through
' InvokeAsync, and a private handler turns the generic completion data into a typed Completed
' event. The async path uses per-operation callback fields that are filled on first use and reused
' after that, so a caller who wants the result must attach to the matching Completed event before
' the call finishes. Every synchronous function here carries the AuthenticationHeaderValue header,
' so that member must hold its value before any call is made.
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
        ''' Passes Nothing as the user state, so the completion event carries no token that could
        ''' tell this call apart from others started the same way.
        ''' </summary>
        Public Overloads Sub GetAssignedContractorsOfOrganizationAsync(ByVal OrganizationId As String)
            Me.GetAssignedContractorsOfOrganizationAsync(OrganizationId, Nothing)
        End Sub
        
        ''' <summary>
        ''' userState is handed back unchanged in the completion arguments. It is also the token
        ''' that the base class CancelAsync takes to cancel this particular call.
        ''' </summary>
        Public Overloads Sub GetAssignedContractorsOfOrganizationAsync(ByVal OrganizationId As String, ByVal userState As Object)
            ' The callback delegate is created only on the first async call and then reused by
            ' every later call on this instance. Concurrent calls of this operation share it and
            ' are told apart only by their userState.
            If (Me.GetAssignedContractorsOfOrganizationOperationCompleted Is Nothing) Then
                Me.GetAssignedContractorsOfOrganizationOperationCompleted = AddressOf Me.OnGetAssignedContractorsOfOrganizationOperationCompleted
            End If
            ' InvokeAsync looks up the operation by this string and reads its SOAP metadata from
            ' the method of that name in this class, so the string must match exactly. The
            ' one-element array supplies the parameters by position. The Sub returns at once, and
            ' the callback runs when a response, failure or cancellation arrives, posted to the
            ' synchronization context that was current when this call was made.
            Me.InvokeAsync("GetAssignedContractorsOfOrganization", New Object() {OrganizationId}, Me.GetAssignedContractorsOfOrganizationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs once per finished call, whether it succeeded, failed or was cancelled. arg is the
        ''' InvokeCompletedEventArgs that the base class built for that call.
        ''' </summary>
        Private Sub OnGetAssignedContractorsOfOrganizationOperationCompleted(ByVal arg As Object)
            ' The event's delegate field is Nothing while no handler is attached. In that case the
            ' outcome is dropped here and kept nowhere, so a handler added later never sees it.
            If (Not (Me.GetAssignedContractorsOfOrganizationCompletedEvent) Is Nothing) Then
                ' The cast assumes arg came from InvokeAsync. Any other object would throw
                ' InvalidCastException at this line.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through unchanged. When Error is
                ' set or Cancelled is True, the Results array carries no usable answer.
                RaiseEvent GetAssignedContractorsOfOrganizationCompleted(Me, New GetAssignedContractorsOfOrganizationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SoapHeader names the AuthenticationHeaderValue member, whose value at call time is
        ''' written into the request's SOAP header. SoapDocumentMethod sends one SaveUserRequest
        ''' element in the given namespace that wraps the parameters, each as a child named after
        ''' its parameter, so renaming the User parameter changes the message on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveUser", RequestElementName:="SaveUserRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveUser(ByVal User As User) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
            ' Invoke blocks until the response is parsed. It throws SoapException for a SOAP fault
            ' and WebException for a transport failure. It returns the method's return value in
            ' slot 0, followed by any ByRef values, and there are none here.
            Dim results() As Object = Me.Invoke("SaveUser", New Object() {User})
            ' The response's Id element lands in slot 0. CType turns a Nothing slot into Nothing
            ' rather than throwing, so a caller must check the Id before using it.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Delegates to the two-argument overload with no user state.
        ''' </summary>
        Public Overloads Sub SaveUserAsync(ByVal User As User)
            Me.SaveUserAsync(User, Nothing)
        End Sub
        
        Public Overloads Sub SaveUserAsync(ByVal User As User, ByVal userState As Object)
            If (Me.SaveUserOperationCompleted Is Nothing) Then
                Me.SaveUserOperationCompleted = AddressOf Me.OnSaveUserOperationCompleted
            End If
            ' This Sub returns nothing itself; the Id produced by the service is only reachable
            ' through the SaveUserCompleted event arguments.
            Me.InvokeAsync("SaveUser", New Object() {User}, Me.SaveUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveUserOperationCompleted(ByVal arg As Object)
            ' Same guard as the other handlers: the saved Id is discarded when nobody is
            ' listening.
            If (Not (Me.SaveUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array goes to the typed arguments without conversion; the Id
                ' sits at index 0 when the call succeeded.
                RaiseEvent SaveUserCompleted(Me, New SaveUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request wrapper is GetUserRequest with Id as its only child element. The response's
        ''' User element is deserialized into a User object through the XmlSerializer mapping of
        ''' that type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetUser", RequestElementName:="GetUserRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUser(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("User")> User
            Dim results() As Object = Me.Invoke("GetUser", New Object() {Id})
            ' A Nothing slot converts to Nothing without an exception, so a missing user is not
            ' signalled by this line throwing.
            Return CType(results(0),User)
        End Function
        
        Public Overloads Sub GetUserAsync(ByVal Id As String)
            Me.GetUserAsync(Id, Nothing)
        End Sub
        
        ''' <summary>
        ''' Passing a distinct userState per call lets one GetUserCompleted handler match each
        ''' result to its request when several lookups run at once.
        ''' </summary>
        Public Overloads Sub GetUserAsync(ByVal Id As String, ByVal userState As Object)
            If (Me.GetUserOperationCompleted Is Nothing) Then
                Me.GetUserOperationCompleted = AddressOf Me.OnGetUserOperationCompleted
            End If
            ' The Id string is the sole parameter and is sent as the Id child of the request
            ' wrapper.
            Me.InvokeAsync("GetUser", New Object() {Id}, Me.GetUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUserOperationCompleted(ByVal arg As Object)
            ' If this check is removed, RaiseEvent would still be a no-op without subscribers, but
            ' the cast below would then run for nothing.
            If (Not (Me.GetUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetUserCompleted(Me, New GetUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' XmlElement on an array return means the response lists each user as a sibling Users
        ''' element, with no enclosing container element. The whole UserSearchCriteria object is
        ''' serialized as the SearchCriteria child of GetUsersRequest.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetUsers", RequestElementName:="GetUsersRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUsers(ByVal SearchCriteria As UserSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("Users")> User()
            Dim results() As Object = Me.Invoke("GetUsers", New Object() {SearchCriteria})
            ' CType to User() keeps a Nothing slot as Nothing. A caller that expects an empty
            ' array when nothing matches should test for Nothing as well.
            Return CType(results(0),User())
        End Function
        
        Public Overloads Sub GetUsersAsync(ByVal SearchCriteria As UserSearchCriteria)
            Me.GetUsersAsync(SearchCriteria, Nothing)
        End Sub
        
        ''' <summary>
        ''' The search criteria object is captured by reference in the parameter array, so changing
        ''' it before the request is serialized could alter what is sent.
        ''' </summary>
        Public Overloads Sub GetUsersAsync(ByVal SearchCriteria As UserSearchCriteria, ByVal userState As Object)
            If (Me.GetUsersOperationCompleted Is Nothing) Then
                Me.GetUsersOperationCompleted = AddressOf Me.OnGetUsersOperationCompleted
            End If
            Me.InvokeAsync("GetUsers", New Object() {SearchCriteria}, Me.GetUsersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetUsersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetUsersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The array result reaches GetUsersCompleted inside Results at index 0, in the
                ' same raw form Invoke would have returned.
                RaiseEvent GetUsersCompleted(Me, New GetUsersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The response's Result element carries the outcome as an xs:boolean and is the only value
        ''' returned.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/DeleteUser", RequestElementName:="DeleteUserRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteUser(ByVal UserId As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            Dim results() As Object = Me.Invoke("DeleteUser", New Object() {UserId})
            ' CType of Nothing to Boolean yields False, so a Nothing slot would read the same as a
            ' delete the service reported as not done.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DeleteUserAsync(ByVal UserId As String)
            Me.DeleteUserAsync(UserId, Nothing)
        End Sub
        
        Public Overloads Sub DeleteUserAsync(ByVal UserId As String, ByVal userState As Object)
            If (Me.DeleteUserOperationCompleted Is Nothing) Then
                Me.DeleteUserOperationCompleted = AddressOf Me.OnDeleteUserOperationCompleted
            End If
            ' The user id travels as the UserId child of DeleteUserRequest; the Boolean outcome
            ' comes back only through DeleteUserCompleted.
            Me.InvokeAsync("DeleteUser", New Object() {UserId}, Me.DeleteUserOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteUserOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteUserCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is set here for faults and transport failures alike; the Boolean in
                ' Results is meaningful only when Error is Nothing and Cancelled is False.
                RaiseEvent DeleteUserCompleted(Me, New DeleteUserCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The response element here is lowercase result, unlike Result in the delete operations.
        ''' XML names are case-sensitive, so this spelling has to match the service's response
        ''' exactly or the value will not be found.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveChipType", RequestElementName:="SaveChipTypeRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveChipType(ByVal ChipType As ChipType) As <System.Xml.Serialization.XmlElementAttribute("result")> Boolean
            ' Unlike SaveUser, this save returns a Boolean flag instead of an identifier.
            Dim results() As Object = Me.Invoke("SaveChipType", New Object() {ChipType})
            ' As with the other Boolean results, a Nothing slot converts to False here.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SaveChipTypeAsync(ByVal ChipType As ChipType)
            Me.SaveChipTypeAsync(ChipType, Nothing)
        End Sub
        
        Public Overloads Sub SaveChipTypeAsync(ByVal ChipType As ChipType, ByVal userState As Object)
            If (Me.SaveChipTypeOperationCompleted Is Nothing) Then
                Me.SaveChipTypeOperationCompleted = AddressOf Me.OnSaveChipTypeOperationCompleted
            End If
            ' The ChipType object is serialized as the ChipType child of SaveChipTypeRequest,
            ' using the element names its XmlSerializer mapping defines.
            Me.InvokeAsync("SaveChipType", New Object() {ChipType}, Me.SaveChipTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveChipTypeOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveChipTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' SaveChipTypeCompletedEventArgs gets the raw Results array; the Boolean flag sits
                ' at index 0 when the call succeeded.
                RaiseEvent SaveChipTypeCompleted(Me, New SaveChipTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The lookup is keyed by a Code string sent as the Code child of GetChipTypeRequest, not
        ''' by an Id as in the user and sales channel lookups.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetChipType", RequestElementName:="GetChipTypeRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetChipType(ByVal Code As String) As <System.Xml.Serialization.XmlElementAttribute("ChipType")> ChipType
            Dim results() As Object = Me.Invoke("GetChipType", New Object() {Code})
            ' The ChipType element of the response becomes slot 0, and a Nothing slot comes back
            ' as Nothing.
            Return CType(results(0),ChipType)
        End Function
        
        Public Overloads Sub GetChipTypeAsync(ByVal Code As String)
            Me.GetChipTypeAsync(Code, Nothing)
        End Sub
        
        Public Overloads Sub GetChipTypeAsync(ByVal Code As String, ByVal userState As Object)
            If (Me.GetChipTypeOperationCompleted Is Nothing) Then
                Me.GetChipTypeOperationCompleted = AddressOf Me.OnGetChipTypeOperationCompleted
            End If
            ' The Code value is passed exactly as given; nothing here trims or validates it before
            ' it is sent.
            Me.InvokeAsync("GetChipType", New Object() {Code}, Me.GetChipTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetChipTypeOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetChipTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetChipTypeCompleted(Me, New GetChipTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Criteria go out as one ChipTypeSearchCriteria element. Matches come back as repeated
        ''' ChipTypes elements, which the deserializer gathers into one array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetChipTypes", RequestElementName:="GetChipTypesRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetChipTypes(ByVal SearchCriteria As ChipTypeSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("ChipTypes")> ChipType()
            Dim results() As Object = Me.Invoke("GetChipTypes", New Object() {SearchCriteria})
            ' As in GetUsers, the array may be Nothing rather than empty when the slot is Nothing.
            Return CType(results(0),ChipType())
        End Function
        
        Public Overloads Sub GetChipTypesAsync(ByVal SearchCriteria As ChipTypeSearchCriteria)
            Me.GetChipTypesAsync(SearchCriteria, Nothing)
        End Sub
        
        Public Overloads Sub GetChipTypesAsync(ByVal SearchCriteria As ChipTypeSearchCriteria, ByVal userState As Object)
            If (Me.GetChipTypesOperationCompleted Is Nothing) Then
                Me.GetChipTypesOperationCompleted = AddressOf Me.OnGetChipTypesOperationCompleted
            End If
            ' The search runs on the base class's asynchronous machinery; GetChipTypesCompleted is
            ' raised on the context captured at this call.
            Me.InvokeAsync("GetChipTypes", New Object() {SearchCriteria}, Me.GetChipTypesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetChipTypesOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetChipTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetChipTypesCompleted(Me, New GetChipTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Deletion is keyed by Code, matching GetChipType, and the Boolean outcome is read from
        ''' the Result element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/DeleteChipType", RequestElementName:="DeleteChipTypeRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteChipType(ByVal Code As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            Dim results() As Object = Me.Invoke("DeleteChipType", New Object() {Code})
            ' False here covers both a service answer of false and a Nothing slot, since CType
            ' maps Nothing to False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DeleteChipTypeAsync(ByVal Code As String)
            Me.DeleteChipTypeAsync(Code, Nothing)
        End Sub
        
        Public Overloads Sub DeleteChipTypeAsync(ByVal Code As String, ByVal userState As Object)
            If (Me.DeleteChipTypeOperationCompleted Is Nothing) Then
                Me.DeleteChipTypeOperationCompleted = AddressOf Me.OnDeleteChipTypeOperationCompleted
            End If
            ' The callback field is reused across calls, so every DeleteChipType completion goes
            ' through the same handler below regardless of its userState.
            Me.InvokeAsync("DeleteChipType", New Object() {Code}, Me.DeleteChipTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteChipTypeOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteChipTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteChipTypeCompleted(Me, New DeleteChipTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Like SaveUser, this save reports its outcome as the Id element of the response rather
        ''' than as a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveIdentificationIssuer", RequestElementName:="SaveIdentificationIssuerRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveIdentificationIssuer(ByVal IdentificationIssuer As IdentificationIssuer) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
            Dim results() As Object = Me.Invoke("SaveIdentificationIssuer", New Object() {IdentificationIssuer})
            ' The returned Id string is whatever the service put in the Id element; a Nothing slot
            ' yields Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SaveIdentificationIssuerAsync(ByVal IdentificationIssuer As IdentificationIssuer)
            Me.SaveIdentificationIssuerAsync(IdentificationIssuer, Nothing)
        End Sub
        
        Public Overloads Sub SaveIdentificationIssuerAsync(ByVal IdentificationIssuer As IdentificationIssuer, ByVal userState As Object)
            If (Me.SaveIdentificationIssuerOperationCompleted Is Nothing) Then
                Me.SaveIdentificationIssuerOperationCompleted = AddressOf Me.OnSaveIdentificationIssuerOperationCompleted
            End If
            ' The IdentificationIssuer object is sent whole as the only child of
            ' SaveIdentificationIssuerRequest.
            Me.InvokeAsync("SaveIdentificationIssuer", New Object() {IdentificationIssuer}, Me.SaveIdentificationIssuerOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveIdentificationIssuerOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveIdentificationIssuerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Handlers receive the saved Id only through Results at index 0, and only when
                ' Error is Nothing.
                RaiseEvent SaveIdentificationIssuerCompleted(Me, New SaveIdentificationIssuerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The request carries the Id as its only child. The response's IdentificationIssuer
        ''' element is mapped back to an IdentificationIssuer object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetIdentificationIssuer", RequestElementName:="GetIdentificationIssuerRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetIdentificationIssuer(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("IdentificationIssuer")> IdentificationIssuer
            Dim results() As Object = Me.Invoke("GetIdentificationIssuer", New Object() {Id})
            ' CType fails with InvalidCastException only if slot 0 holds some other type; Nothing
            ' passes through.
            Return CType(results(0),IdentificationIssuer)
        End Function
        
        Public Overloads Sub GetIdentificationIssuerAsync(ByVal Id As String)
            Me.GetIdentificationIssuerAsync(Id, Nothing)
        End Sub
        
        Public Overloads Sub GetIdentificationIssuerAsync(ByVal Id As String, ByVal userState As Object)
            If (Me.GetIdentificationIssuerOperationCompleted Is Nothing) Then
                Me.GetIdentificationIssuerOperationCompleted = AddressOf Me.OnGetIdentificationIssuerOperationCompleted
            End If
            ' The operation name string is the only link to the synchronous method's SOAP
            ' settings, including the authentication header, so it must stay in step with that
            ' method's name.
            Me.InvokeAsync("GetIdentificationIssuer", New Object() {Id}, Me.GetIdentificationIssuerOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetIdentificationIssuerOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetIdentificationIssuerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetIdentificationIssuerCompleted(Me, New GetIdentificationIssuerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Criteria travel as the SearchCriteria child of GetIdentificationIssuersRequest. Results
        ''' come back as repeated IdentificationIssuers elements without a container element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetIdentificationIssuers", RequestElementName:="GetIdentificationIssuersRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetIdentificationIssuers(ByVal SearchCriteria As IdentificationIssuerSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("IdentificationIssuers")> IdentificationIssuer()
            Dim results() As Object = Me.Invoke("GetIdentificationIssuers", New Object() {SearchCriteria})
            ' The cast to IdentificationIssuer() succeeds only if the deserializer produced that
            ' array type; Nothing stays Nothing.
            Return CType(results(0),IdentificationIssuer())
        End Function
        
        Public Overloads Sub GetIdentificationIssuersAsync(ByVal SearchCriteria As IdentificationIssuerSearchCriteria)
            Me.GetIdentificationIssuersAsync(SearchCriteria, Nothing)
        End Sub
        
        Public Overloads Sub GetIdentificationIssuersAsync(ByVal SearchCriteria As IdentificationIssuerSearchCriteria, ByVal userState As Object)
            If (Me.GetIdentificationIssuersOperationCompleted Is Nothing) Then
                Me.GetIdentificationIssuersOperationCompleted = AddressOf Me.OnGetIdentificationIssuersOperationCompleted
            End If
            Me.InvokeAsync("GetIdentificationIssuers", New Object() {SearchCriteria}, Me.GetIdentificationIssuersOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetIdentificationIssuersOperationCompleted(ByVal arg As Object)
            ' A handler attached between starting the call and its completion still receives the
            ' event, because this check runs only when the response arrives.
            If (Not (Me.GetIdentificationIssuersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetIdentificationIssuersCompleted(Me, New GetIdentificationIssuersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SaveSalesChannel mirrors SaveUser: one SalesChannel child in the request wrapper, and an
        ''' Id element in the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveSalesChannel", RequestElementName:="SaveSalesChannelRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveSalesChannel(ByVal SalesChannel As SalesChannel) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
            Dim results() As Object = Me.Invoke("SaveSalesChannel", New Object() {SalesChannel})
            ' The Id is returned as a plain string, with no parsing or format check applied here.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SaveSalesChannelAsync(ByVal SalesChannel As SalesChannel)
            Me.SaveSalesChannelAsync(SalesChannel, Nothing)
        End Sub
        
        Public Overloads Sub SaveSalesChannelAsync(ByVal SalesChannel As SalesChannel, ByVal userState As Object)
            If (Me.SaveSalesChannelOperationCompleted Is Nothing) Then
                Me.SaveSalesChannelOperationCompleted = AddressOf Me.OnSaveSalesChannelOperationCompleted
            End If
            ' The SalesChannel object is captured in the parameter array at this point and
            ' serialized by the base class when it builds the request.
            Me.InvokeAsync("SaveSalesChannel", New Object() {SalesChannel}, Me.SaveSalesChannelOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveSalesChannelOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveSalesChannelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveSalesChannelCompleted(Me, New SaveSalesChannelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The sales channel lookup is keyed by Id, and the response's SalesChannel element is
        ''' deserialized into a SalesChannel object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetSalesChannel", RequestElementName:="GetSalesChannelRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSalesChannel(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("SalesChannel")> SalesChannel
            Dim results() As Object = Me.Invoke("GetSalesChannel", New Object() {Id})
            ' A Nothing slot gives Nothing, so callers should check the result before reading its
            ' members.
            Return CType(results(0),SalesChannel)
        End Function
        
        Public Overloads Sub GetSalesChannelAsync(ByVal Id As String)
            Me.GetSalesChannelAsync(Id, Nothing)
        End Sub
        
        Public Overloads Sub GetSalesChannelAsync(ByVal Id As String, ByVal userState As Object)
            If (Me.GetSalesChannelOperationCompleted Is Nothing) Then
                Me.GetSalesChannelOperationCompleted = AddressOf Me.OnGetSalesChannelOperationCompleted
            End If
            ' Cancellation through CancelAsync with the same userState makes the completion arrive
            ' with Cancelled set to True rather than a result.
            Me.InvokeAsync("GetSalesChannel", New Object() {Id}, Me.GetSalesChannelOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSalesChannelOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSalesChannelCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSalesChannelCompleted(Me, New GetSalesChannelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SalesChannelSearchCriteria goes out as the SearchCriteria child. Each match returns as a
        ''' sibling SalesChannels element, gathered into one array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetSalesChannels", RequestElementName:="GetSalesChannelsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSalesChannels(ByVal SearchCriteria As SalesChannelSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("SalesChannels")> SalesChannel()
            Dim results() As Object = Me.Invoke("GetSalesChannels", New Object() {SearchCriteria})
            ' As with the other list operations, the array may come back as Nothing rather than
            ' empty.
            Return CType(results(0),SalesChannel())
        End Function
        
        Public Overloads Sub GetSalesChannelsAsync(ByVal SearchCriteria As SalesChannelSearchCriteria)
            Me.GetSalesChannelsAsync(SearchCriteria, Nothing)
        End Sub
        
        Public Overloads Sub GetSalesChannelsAsync(ByVal SearchCriteria As SalesChannelSearchCriteria, ByVal userState As Object)
            If (Me.GetSalesChannelsOperationCompleted Is Nothing) Then
                Me.GetSalesChannelsOperationCompleted = AddressOf Me.OnGetSalesChannelsOperationCompleted
            End If
            ' Results of the search are delivered only through GetSalesChannelsCompleted, raised
            ' on the context captured here.
            Me.InvokeAsync("GetSalesChannels", New Object() {SearchCriteria}, Me.GetSalesChannelsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSalesChannelsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSalesChannelsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array, together with Error, Cancelled and UserState, is wrapped
                ' once per completion and passed to every attached handler.
                RaiseEvent GetSalesChannelsCompleted(Me, New GetSalesChannelsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
