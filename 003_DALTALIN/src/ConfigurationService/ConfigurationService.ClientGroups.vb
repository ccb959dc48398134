' Client-side operations call a remote SOAP configuration service for client groups, client group
' types, identification issuers, assigned clients, data sharing and points of sale. Each operation
' is a blocking function paired with Async overloads. The blocking function packs its arguments
' into an object array, calls Invoke and casts the first result. The Async overloads start the
' same request through InvokeAsync and report back through a completed event. The async path has
' three steps: the public overload stores a delegate to a private handler in a per-operation field
' on first use, InvokeAsync later calls that handler, and the handler wraps the outcome in
' operation-specific event args and raises the event. Every shown function carries the
' AuthenticationHeaderValue SOAP header, so that member must be set before any request is made.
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
        ''' The SoapHeader attribute makes the client serialize whatever AuthenticationHeaderValue
        ''' holds at the moment of the call into the request header. The document attribute sends
        ''' the parameters as literal XML wrapped in the named request element. The action string is
        ''' split across two lines only by concatenation, and its pieces must join exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedIdentifica"& _ 
            "tionIssuersOfIdentificationType", RequestElementName:="GetAssignedIdentificationIssuersOfIdentificationTypeRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedIdentificationIssuersOfIdentificationType(ByVal IdentificationTypeId As String) As <System.Xml.Serialization.XmlElementAttribute("IdentificationIssuer")> IdentificationIssuer()
            ' Invoke finds this method's SOAP metadata by the name string, so the string must stay
            ' identical to the function name. Arguments are matched to parameters by their
            ' position in the object array.
            Dim results() As Object = Me.Invoke("GetAssignedIdentificationIssuersOfIdentificationType", New Object() {IdentificationTypeId})
            ' Element 0 of the results holds the deserialized return value. Because the return is
            ' flattened with XmlElement, each IdentificationIssuer element becomes one array item.
            ' CType lets a Nothing result through unchanged, so callers may get Nothing rather
            ' than an empty array.
            Return CType(results(0),IdentificationIssuer())
        End Function
        
        ''' <summary>
        ''' This overload passes Nothing as userState, so the completion event cannot tell several
        ''' concurrent calls of this operation apart by their state.
        ''' </summary>
        Public Overloads Sub GetAssignedIdentificationIssuersOfIdentificationTypeAsync(ByVal IdentificationTypeId As String)
            Me.GetAssignedIdentificationIssuersOfIdentificationTypeAsync(IdentificationTypeId, Nothing)
        End Sub
        
        Public Overloads Sub GetAssignedIdentificationIssuersOfIdentificationTypeAsync(ByVal IdentificationTypeId As String, ByVal userState As Object)
            ' The completion delegate is created only once and kept in a field, so later calls
            ' reuse the same instance rather than allocating a new one each time.
            If (Me.GetAssignedIdentificationIssuersOfIdentificationTypeOperationCompleted Is Nothing) Then
                Me.GetAssignedIdentificationIssuersOfIdentificationTypeOperationCompleted = AddressOf Me.OnGetAssignedIdentificationIssuersOfIdentificationTypeOperationCompleted
            End If
            ' Returns at once while the request runs in the background. InvokeAsync later calls
            ' the stored delegate with an InvokeCompletedEventArgs that carries the results, the
            ' error, the cancel flag and the userState passed here.
            Me.InvokeAsync("GetAssignedIdentificationIssuersOfIdentificationType", New Object() {IdentificationTypeId}, Me.GetAssignedIdentificationIssuersOfIdentificationTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAssignedIdentificationIssuersOfIdentificationTypeOperationCompleted(ByVal arg As Object)
            ' The CompletedEvent name is the hidden delegate field VB creates for the event, and
            ' it is Nothing when no handler is attached. In that case the outcome, including any
            ' error, is dropped without notice.
            If (Not (Me.GetAssignedIdentificationIssuersOfIdentificationTypeCompletedEvent) Is Nothing) Then
                ' The callback argument arrives typed as Object; it is the
                ' InvokeCompletedEventArgs built by InvokeAsync for the request started above.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Faults are not thrown here. Error and Cancelled are copied into the event args
                ' for the handler to check, and UserState echoes the value given to the Async
                ' overload.
                RaiseEvent GetAssignedIdentificationIssuersOfIdentificationTypeCompleted(Me, New GetAssignedIdentificationIssuersOfIdentificationTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The server answers with an Id element, which becomes this function's String result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveClientGroup", RequestElementName:="SaveClientGroupRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveClientGroup(ByVal ClientGroup As ClientGroup) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
            ' The whole ClientGroup object is serialized as the single ClientGroup child of the
            ' request element, including whatever fields the caller left empty.
            Dim results() As Object = Me.Invoke("SaveClientGroup", New Object() {ClientGroup})
            ' CType to String leaves a Nothing result as Nothing, so an absent Id reaches the
            ' caller as Nothing rather than as an error.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Forwards with a Nothing userState; use the two-argument overload when one handler must
        ''' tell several pending saves apart.
        ''' </summary>
        Public Overloads Sub SaveClientGroupAsync(ByVal ClientGroup As ClientGroup)
            Me.SaveClientGroupAsync(ClientGroup, Nothing)
        End Sub
        
        Public Overloads Sub SaveClientGroupAsync(ByVal ClientGroup As ClientGroup, ByVal userState As Object)
            ' Same one-time binding as the other operations; without it, InvokeAsync would receive
            ' a Nothing callback and no completion would be raised.
            If (Me.SaveClientGroupOperationCompleted Is Nothing) Then
                Me.SaveClientGroupOperationCompleted = AddressOf Me.OnSaveClientGroupOperationCompleted
            End If
            ' The ClientGroup reference is handed to InvokeAsync, and serialization happens when
            ' the background request is built. Changes made to the object right after this call
            ' may therefore affect what is sent.
            Me.InvokeAsync("SaveClientGroup", New Object() {ClientGroup}, Me.SaveClientGroupOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveClientGroupOperationCompleted(ByVal arg As Object)
            ' No handler attached means the returned Id is discarded.
            If (Not (Me.SaveClientGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The event args receive the raw Results array; the saved Id sits at index 0, as
                ' in the blocking SaveClientGroup.
                RaiseEvent SaveClientGroupCompleted(Me, New SaveClientGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetClientGroup sends one ClientGroupId string and expects a single ClientGroup element
        ''' back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetClientGroup", RequestElementName:="GetClientGroupRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClientGroup(ByVal ClientGroupId As String) As <System.Xml.Serialization.XmlElementAttribute("ClientGroup")> ClientGroup
            Dim results() As Object = Me.Invoke("GetClientGroup", New Object() {ClientGroupId})
            ' The cast to ClientGroup succeeds only if the serializer produced that type; a
            ' Nothing result passes through as Nothing.
            Return CType(results(0),ClientGroup)
        End Function
        
        Public Overloads Sub GetClientGroupAsync(ByVal ClientGroupId As String)
            Me.GetClientGroupAsync(ClientGroupId, Nothing)
        End Sub
        
        ''' <summary>
        ''' For example, GetClientGroupAsync("42", token) raises GetClientGroupCompleted with
        ''' UserState equal to token once the reply for id 42 arrives or fails.
        ''' </summary>
        Public Overloads Sub GetClientGroupAsync(ByVal ClientGroupId As String, ByVal userState As Object)
            If (Me.GetClientGroupOperationCompleted Is Nothing) Then
                ' AddressOf binds to this instance, so the handler raises the event on the same
                ' proxy that started the call.
                Me.GetClientGroupOperationCompleted = AddressOf Me.OnGetClientGroupOperationCompleted
            End If
            ' The id string is the only positional argument, matching the single parameter of
            ' GetClientGroup.
            Me.InvokeAsync("GetClientGroup", New Object() {ClientGroupId}, Me.GetClientGroupOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetClientGroupOperationCompleted(ByVal arg As Object)
            ' Checking the backing field first avoids building event args when nobody listens.
            If (Not (Me.GetClientGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetClientGroupCompleted(Me, New GetClientGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetClientGroups takes a search criteria object and returns every matching group as
        ''' repeated ClientGroups elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetClientGroups", RequestElementName:="GetClientGroupsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClientGroups(ByVal SearchCriteria As ClientGroupSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("ClientGroups")> ClientGroup()
            ' A Nothing SearchCriteria is still placed in the argument array; what the serializer
            ' and server do with it depends on them, not on this code.
            Dim results() As Object = Me.Invoke("GetClientGroups", New Object() {SearchCriteria})
            ' Each ClientGroups element in the reply becomes one array entry, in document order.
            Return CType(results(0),ClientGroup())
        End Function
        
        Public Overloads Sub GetClientGroupsAsync(ByVal SearchCriteria As ClientGroupSearchCriteria)
            Me.GetClientGroupsAsync(SearchCriteria, Nothing)
        End Sub
        
        Public Overloads Sub GetClientGroupsAsync(ByVal SearchCriteria As ClientGroupSearchCriteria, ByVal userState As Object)
            ' The delegate field is shared by all calls of this operation on this proxy instance.
            If (Me.GetClientGroupsOperationCompleted Is Nothing) Then
                Me.GetClientGroupsOperationCompleted = AddressOf Me.OnGetClientGroupsOperationCompleted
            End If
            ' Several searches may be in flight at once; pass distinct userState values to match
            ' each completion to its request.
            Me.InvokeAsync("GetClientGroups", New Object() {SearchCriteria}, Me.GetClientGroupsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetClientGroupsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetClientGroupsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetClientGroupsCompleted(Me, New GetClientGroupsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' DeleteClientGroup reports its outcome in a Result element read as Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/DeleteClientGroup", RequestElementName:="DeleteClientGroupRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteClientGroup(ByVal ClientGroupId As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            Dim results() As Object = Me.Invoke("DeleteClientGroup", New Object() {ClientGroupId})
            ' CType of Nothing to Boolean yields False in VB, so a missing result reads the same
            ' as a failed delete.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub DeleteClientGroupAsync(ByVal ClientGroupId As String)
            Me.DeleteClientGroupAsync(ClientGroupId, Nothing)
        End Sub
        
        Public Overloads Sub DeleteClientGroupAsync(ByVal ClientGroupId As String, ByVal userState As Object)
            ' One-time delegate binding, as for the other operations.
            If (Me.DeleteClientGroupOperationCompleted Is Nothing) Then
                Me.DeleteClientGroupOperationCompleted = AddressOf Me.OnDeleteClientGroupOperationCompleted
            End If
            ' Only the id string travels; the group object itself is not needed to delete it.
            Me.InvokeAsync("DeleteClientGroup", New Object() {ClientGroupId}, Me.DeleteClientGroupOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteClientGroupOperationCompleted(ByVal arg As Object)
            ' Without a subscriber, the Boolean outcome and any error of the delete are never
            ' seen.
            If (Not (Me.DeleteClientGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent DeleteClientGroupCompleted(Me, New DeleteClientGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SaveClientGroupType mirrors SaveClientGroup but sends a ClientGroupType and receives its
        ''' Id string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveClientGroupType", RequestElementName:="SaveClientGroupTypeRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveClientGroupType(ByVal ClientGroupType As ClientGroupType) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
            ' The type object is serialized as the single ClientGroupType child element.
            Dim results() As Object = Me.Invoke("SaveClientGroupType", New Object() {ClientGroupType})
            ' A Nothing Id passes through the String cast unchanged.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SaveClientGroupTypeAsync(ByVal ClientGroupType As ClientGroupType)
            Me.SaveClientGroupTypeAsync(ClientGroupType, Nothing)
        End Sub
        
        Public Overloads Sub SaveClientGroupTypeAsync(ByVal ClientGroupType As ClientGroupType, ByVal userState As Object)
            ' Lazy binding keeps a single delegate per operation per proxy instance.
            If (Me.SaveClientGroupTypeOperationCompleted Is Nothing) Then
                Me.SaveClientGroupTypeOperationCompleted = AddressOf Me.OnSaveClientGroupTypeOperationCompleted
            End If
            ' userState flows untouched to the completed event so the caller can correlate
            ' results.
            Me.InvokeAsync("SaveClientGroupType", New Object() {ClientGroupType}, Me.SaveClientGroupTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveClientGroupTypeOperationCompleted(ByVal arg As Object)
            ' The event is raised on whatever context InvokeAsync uses for its callback, not
            ' necessarily the thread that started the call.
            If (Not (Me.SaveClientGroupTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveClientGroupTypeCompleted(Me, New SaveClientGroupTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetClientGroupType looks up one type by its id string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetClientGroupType", RequestElementName:="GetClientGroupTypeRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClientGroupType(ByVal ClientGroupTypeId As String) As <System.Xml.Serialization.XmlElementAttribute("ClientGroupType")> ClientGroupType
            ' Invoke blocks the calling thread until the reply is read or the call fails with an
            ' exception.
            Dim results() As Object = Me.Invoke("GetClientGroupType", New Object() {ClientGroupTypeId})
            ' The single returned element is cast to ClientGroupType; Nothing stays Nothing.
            Return CType(results(0),ClientGroupType)
        End Function
        
        Public Overloads Sub GetClientGroupTypeAsync(ByVal ClientGroupTypeId As String)
            Me.GetClientGroupTypeAsync(ClientGroupTypeId, Nothing)
        End Sub
        
        Public Overloads Sub GetClientGroupTypeAsync(ByVal ClientGroupTypeId As String, ByVal userState As Object)
            ' Same cached-delegate pattern as GetClientGroupAsync.
            If (Me.GetClientGroupTypeOperationCompleted Is Nothing) Then
                Me.GetClientGroupTypeOperationCompleted = AddressOf Me.OnGetClientGroupTypeOperationCompleted
            End If
            Me.InvokeAsync("GetClientGroupType", New Object() {ClientGroupTypeId}, Me.GetClientGroupTypeOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetClientGroupTypeOperationCompleted(ByVal arg As Object)
            ' An unattached event means the fetched type is discarded.
            If (Not (Me.GetClientGroupTypeCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetClientGroupTypeCompleted(Me, New GetClientGroupTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetClientGroupTypes returns every type that matches the criteria, as repeated
        ''' ClientGroupTypes elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetClientGroupTypes", RequestElementName:="GetClientGroupTypesRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClientGroupTypes(ByVal SearchCriteria As ClientGroupTypeSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("ClientGroupTypes")> ClientGroupType()
            Dim results() As Object = Me.Invoke("GetClientGroupTypes", New Object() {SearchCriteria})
            ' The flattened array cast keeps document order, one entry per element.
            Return CType(results(0),ClientGroupType())
        End Function
        
        Public Overloads Sub GetClientGroupTypesAsync(ByVal SearchCriteria As ClientGroupTypeSearchCriteria)
            Me.GetClientGroupTypesAsync(SearchCriteria, Nothing)
        End Sub
        
        Public Overloads Sub GetClientGroupTypesAsync(ByVal SearchCriteria As ClientGroupTypeSearchCriteria, ByVal userState As Object)
            ' The delegate is created on the first asynchronous search and reused afterwards.
            If (Me.GetClientGroupTypesOperationCompleted Is Nothing) Then
                Me.GetClientGroupTypesOperationCompleted = AddressOf Me.OnGetClientGroupTypesOperationCompleted
            End If
            ' The criteria object is serialized when the background request is built.
            Me.InvokeAsync("GetClientGroupTypes", New Object() {SearchCriteria}, Me.GetClientGroupTypesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetClientGroupTypesOperationCompleted(ByVal arg As Object)
            ' Handlers must check Error before reading results, since a failed search still raises
            ' this event.
            If (Not (Me.GetClientGroupTypesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetClientGroupTypesCompleted(Me, New GetClientGroupTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The ClientId array is flattened: each string becomes its own ClientId element directly
        ''' inside the request, with no wrapping array element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedClientsOfCl"& _ 
            "ientGroup", RequestElementName:="SetAssignedClientsOfClientGroupRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetAssignedClientsOfClientGroup(ByVal ClientGroupId As String, <System.Xml.Serialization.XmlElementAttribute("ClientId")> ByVal ClientId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' For example, SetAssignedClientsOfClientGroup("G1", {"C1","C2"}) sends ClientGroupId
            ' G1 followed by two ClientId elements, C1 then C2. The array order in the object
            ' array must match the parameter order.
            Dim results() As Object = Me.Invoke("SetAssignedClientsOfClientGroup", New Object() {ClientGroupId, ClientId})
            ' The Boolean result follows the same rule as DeleteClientGroup: a Nothing value
            ' becomes False.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' This overload forwards both arguments with a Nothing userState.
        ''' </summary>
        Public Overloads Sub SetAssignedClientsOfClientGroupAsync(ByVal ClientGroupId As String, ByVal ClientId() As String)
            Me.SetAssignedClientsOfClientGroupAsync(ClientGroupId, ClientId, Nothing)
        End Sub
        
        Public Overloads Sub SetAssignedClientsOfClientGroupAsync(ByVal ClientGroupId As String, ByVal ClientId() As String, ByVal userState As Object)
            ' One-time binding of the completion handler for this operation.
            If (Me.SetAssignedClientsOfClientGroupOperationCompleted Is Nothing) Then
                Me.SetAssignedClientsOfClientGroupOperationCompleted = AddressOf Me.OnSetAssignedClientsOfClientGroupOperationCompleted
            End If
            ' The group id and the client id array are packed in parameter order; swapping them
            ' would send the id array where the group id is expected.
            Me.InvokeAsync("SetAssignedClientsOfClientGroup", New Object() {ClientGroupId, ClientId}, Me.SetAssignedClientsOfClientGroupOperationCompleted, userState)
        End Sub
        
        Private Sub OnSetAssignedClientsOfClientGroupOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetAssignedClientsOfClientGroupCompletedEvent) Is Nothing) Then
                ' The cast is safe for callbacks started by SetAssignedClientsOfClientGroupAsync,
                ' because InvokeAsync passes its own completion args.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SetAssignedClientsOfClientGroupCompleted(Me, New SetAssignedClientsOfClientGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetAssignedClientsOfClientGroup returns the clients linked to one group as repeated
        ''' Clients elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedClientsOfClie"& _ 
            "ntGroup", RequestElementName:="GetAssignedClientsOfClientGroupRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedClientsOfClientGroup(ByVal ClientGroupId As String) As <System.Xml.Serialization.XmlElementAttribute("Clients")> Client()
            ' The single group id is the only argument.
            Dim results() As Object = Me.Invoke("GetAssignedClientsOfClientGroup", New Object() {ClientGroupId})
            ' Each Clients element becomes one Client entry; a Nothing result passes through the
            ' array cast unchanged.
            Return CType(results(0),Client())
        End Function
        
        Public Overloads Sub GetAssignedClientsOfClientGroupAsync(ByVal ClientGroupId As String)
            Me.GetAssignedClientsOfClientGroupAsync(ClientGroupId, Nothing)
        End Sub
        
        Public Overloads Sub GetAssignedClientsOfClientGroupAsync(ByVal ClientGroupId As String, ByVal userState As Object)
            ' Lazy delegate binding, as in every Async overload here.
            If (Me.GetAssignedClientsOfClientGroupOperationCompleted Is Nothing) Then
                Me.GetAssignedClientsOfClientGroupOperationCompleted = AddressOf Me.OnGetAssignedClientsOfClientGroupOperationCompleted
            End If
            ' Returns immediately; the client list arrives later through
            ' GetAssignedClientsOfClientGroupCompleted.
            Me.InvokeAsync("GetAssignedClientsOfClientGroup", New Object() {ClientGroupId}, Me.GetAssignedClientsOfClientGroupOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAssignedClientsOfClientGroupOperationCompleted(ByVal arg As Object)
            ' No subscriber means the fetched client list is dropped.
            If (Not (Me.GetAssignedClientsOfClientGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAssignedClientsOfClientGroupCompleted(Me, New GetAssignedClientsOfClientGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' CreateDataSharingForClientGroup sends a group id and a SalesChannelSharingTypeEnum and
        ''' returns a Boolean Result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/CreateDataSharingForClie"& _ 
            "ntGroup", RequestElementName:="CreateDataSharingForClientGroupRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateDataSharingForClientGroup(ByVal ClientGroupId As String, ByVal SharingType As SalesChannelSharingTypeEnum) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' The enum value is boxed into the argument array and written by the XML serializer
            ' using its enum name form.
            Dim results() As Object = Me.Invoke("CreateDataSharingForClientGroup", New Object() {ClientGroupId, SharingType})
            ' CType of Nothing to Boolean yields False, so an absent Result reads as not created.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub CreateDataSharingForClientGroupAsync(ByVal ClientGroupId As String, ByVal SharingType As SalesChannelSharingTypeEnum)
            ' The sharing type is forwarded unchanged with a Nothing userState.
            Me.CreateDataSharingForClientGroupAsync(ClientGroupId, SharingType, Nothing)
        End Sub
        
        Public Overloads Sub CreateDataSharingForClientGroupAsync(ByVal ClientGroupId As String, ByVal SharingType As SalesChannelSharingTypeEnum, ByVal userState As Object)
            ' The delegate is cached per proxy instance on first use.
            If (Me.CreateDataSharingForClientGroupOperationCompleted Is Nothing) Then
                Me.CreateDataSharingForClientGroupOperationCompleted = AddressOf Me.OnCreateDataSharingForClientGroupOperationCompleted
            End If
            ' Arguments keep parameter order: group id first, sharing type second.
            Me.InvokeAsync("CreateDataSharingForClientGroup", New Object() {ClientGroupId, SharingType}, Me.CreateDataSharingForClientGroupOperationCompleted, userState)
        End Sub
        
        Private Sub OnCreateDataSharingForClientGroupOperationCompleted(ByVal arg As Object)
            ' The outcome is lost unless a handler is attached before the completion fires.
            If (Not (Me.CreateDataSharingForClientGroupCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent CreateDataSharingForClientGroupCompleted(Me, New CreateDataSharingForClientGroupCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' SavePointOfSale sends one PointOfSale object and returns the Id string from the
        ''' response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SavePointOfSale", RequestElementName:="SavePointOfSaleRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SavePointOfSale(ByVal PointOfSale As PointOfSale) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
            ' The PointOfSale object is serialized as the single PointOfSale child of the request
            ' element.
            Dim results() As Object = Me.Invoke("SavePointOfSale", New Object() {PointOfSale})
            ' A Nothing Id stays Nothing through the String cast.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SavePointOfSaleAsync(ByVal PointOfSale As PointOfSale)
            Me.SavePointOfSaleAsync(PointOfSale, Nothing)
        End Sub
        
        Public Overloads Sub SavePointOfSaleAsync(ByVal PointOfSale As PointOfSale, ByVal userState As Object)
            ' One-time delegate binding for this operation.
            If (Me.SavePointOfSaleOperationCompleted Is Nothing) Then
                Me.SavePointOfSaleOperationCompleted = AddressOf Me.OnSavePointOfSaleOperationCompleted
            End If
            ' The object reference is read when the background request is built, not copied here.
            Me.InvokeAsync("SavePointOfSale", New Object() {PointOfSale}, Me.SavePointOfSaleOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' This handler runs when the save finishes, whether the save succeeded, failed or was
        ''' cancelled.
        ''' </summary>
        Private Sub OnSavePointOfSaleOperationCompleted(ByVal arg As Object)
            If (Not (Me.SavePointOfSaleCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The saved Id is at index 0 of the Results handed to
                ' SavePointOfSaleCompletedEventArgs.
                RaiseEvent SavePointOfSaleCompleted(Me, New SavePointOfSaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetPointOfSale fetches one point of sale and reads the PointOfSale element of the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetPointOfSale", RequestElementName:="GetPointOfSaleRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPointOfSale(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("PointOfSale")> PointOfSale
            ' The parameter is named Id, so it is serialized as an Id element inside
            ' GetPointOfSaleRequest.
            Dim results() As Object = Me.Invoke("GetPointOfSale", New Object() {Id})
            ' A Nothing result passes through the PointOfSale cast unchanged.
            Return CType(results(0),PointOfSale)
        End Function
        
        Public Overloads Sub GetPointOfSaleAsync(ByVal Id As String)
            Me.GetPointOfSaleAsync(Id, Nothing)
        End Sub
        
        ''' <summary>
        ''' For example, GetPointOfSaleAsync("7", "tab1") later raises GetPointOfSaleCompleted with
        ''' UserState "tab1".
        ''' </summary>
        Public Overloads Sub GetPointOfSaleAsync(ByVal Id As String, ByVal userState As Object)
            If (Me.GetPointOfSaleOperationCompleted Is Nothing) Then
                ' The handler delegate is created once and reused by later calls.
                Me.GetPointOfSaleOperationCompleted = AddressOf Me.OnGetPointOfSaleOperationCompleted
            End If
            Me.InvokeAsync("GetPointOfSale", New Object() {Id}, Me.GetPointOfSaleOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetPointOfSaleOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetPointOfSaleCompletedEvent) Is Nothing) Then
                ' Failures arrive in the Error property of the event args rather than as a thrown
                ' exception.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetPointOfSaleCompleted(Me, New GetPointOfSaleCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' GetPointOfSales returns matching points of sale as repeated PointOfSales elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetPointOfSales", RequestElementName:="GetPointOfSalesRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPointOfSales(ByVal SearchCriteria As PointOfSaleSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("PointOfSales")> PointOfSale()
            ' The criteria object is the only positional argument.
            Dim results() As Object = Me.Invoke("GetPointOfSales", New Object() {SearchCriteria})
            ' The flattened array keeps one entry per PointOfSales element, in document order.
            Return CType(results(0),PointOfSale())
        End Function
        
        ''' <summary>
        ''' This overload forwards to the two-argument overload with a Nothing userState, so its
        ''' completion cannot be told apart from other calls that also pass Nothing.
        ''' </summary>
        Public Overloads Sub GetPointOfSalesAsync(ByVal SearchCriteria As PointOfSaleSearchCriteria)
            Me.GetPointOfSalesAsync(SearchCriteria, Nothing)
        End Sub
        
    End Class
    
End Namespace
