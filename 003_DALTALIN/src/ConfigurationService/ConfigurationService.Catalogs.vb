' Exposes timer, contractor, catalog, organization, client-property and destination operations of
' a SOAP configuration service as blocking and event-based calls on one client object. Each
' operation follows the same path: the blocking method hands its arguments to Invoke, which
' serializes them into a wrapped literal request element, adds the authentication header and
' returns the deserialized reply values, the first of which is cast to the declared return type.
' Each pair of Async overloads instead passes the same arguments to InvokeAsync with a
' per-operation completion delegate that is created on first use and then kept in a field. When
' the call finishes, the private On...Completed handler turns the framework's
' InvokeCompletedEventArgs into that operation's completion event. A caller must subscribe to the
' completion event before the reply arrives, because the handler raises nothing when no one is
' listening.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConfigurationService
    
    Partial Public Class ConfigurationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Both attributes drive Invoke. The header attribute sends the value of the
        ''' AuthenticationHeaderValue member as a SOAP header with the request. The document-method
        ''' attribute sets the SOAPAction and wraps the parameters as children of a SaveTimerRequest
        ''' element in the message namespace. The action, element name and namespaces must match the
        ''' service description exactly, or the request no longer fits what the service expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveTimer", RequestElementName:="SaveTimerRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SaveTimer(ByVal Timer As Timer)
            ' Invoke looks up this method's attributes by the name passed here, so the string must
            ' stay equal to the method name. The Timer is serialized as the only child of the
            ' request element. No reply value is read, so success shows only as Invoke returning;
            ' a SOAP fault surfaces as an exception thrown from Invoke.
            Me.Invoke("SaveTimer", New Object() {Timer})
        End Sub
        
        ''' <summary>
        ''' Starts the call with no user state, so the UserState seen by SaveTimerCompleted
        ''' subscribers is Nothing.
        ''' </summary>
        Public Overloads Sub SaveTimerAsync(ByVal Timer As Timer)
            Me.SaveTimerAsync(Timer, Nothing)
        End Sub
        
        Public Overloads Sub SaveTimerAsync(ByVal Timer As Timer, ByVal userState As Object)
            ' The completion delegate is created once per client instance and reused by every
            ' later SaveTimerAsync call. Concurrent saves therefore share one handler and can be
            ' told apart only by their user state.
            If (Me.SaveTimerOperationCompleted Is Nothing) Then
                Me.SaveTimerOperationCompleted = AddressOf Me.OnSaveTimerOperationCompleted
            End If
            ' InvokeAsync returns at once. When the reply or a failure arrives, the stored
            ' delegate is posted through the caller's synchronization context with an
            ' InvokeCompletedEventArgs carrying results, error, cancel flag and this userState
            ' unchanged.
            Me.InvokeAsync("SaveTimer", New Object() {Timer}, Me.SaveTimerOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveTimerOperationCompleted(ByVal arg As Object)
            ' SaveTimerCompletedEvent is the backing delegate Visual Basic creates for the
            ' SaveTimerCompleted event. When it is Nothing, the completion is dropped without
            ' notice, including any error.
            If (Not (Me.SaveTimerCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync handing this callback an
                ' InvokeCompletedEventArgs.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Because SaveTimer has no return value, plain AsyncCompletedEventArgs is used and
                ' the Results array is discarded. Subscribers must check Error to learn whether
                ' the save went through.
                RaiseEvent SaveTimerCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Uses the same header and wrapping as SaveTimer. The action and the DeleteTimerRequest
        ''' element select the delete operation, and the whole Timer object is sent rather than an
        ''' Id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/DeleteTimer", RequestElementName:="DeleteTimerRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DeleteTimer(ByVal Timer As Timer)
            ' As with SaveTimer, nothing is read back, so a completed delete is known only because
            ' no exception was thrown.
            Me.Invoke("DeleteTimer", New Object() {Timer})
        End Sub
        
        Public Overloads Sub DeleteTimerAsync(ByVal Timer As Timer)
            Me.DeleteTimerAsync(Timer, Nothing)
        End Sub
        
        ''' <summary>
        ''' Keeps its own completion delegate field, so DeleteTimer completions never reach
        ''' SaveTimerCompleted subscribers, even though both operations send a Timer.
        ''' </summary>
        Public Overloads Sub DeleteTimerAsync(ByVal Timer As Timer, ByVal userState As Object)
            If (Me.DeleteTimerOperationCompleted Is Nothing) Then
                Me.DeleteTimerOperationCompleted = AddressOf Me.OnDeleteTimerOperationCompleted
            End If
            Me.InvokeAsync("DeleteTimer", New Object() {Timer}, Me.DeleteTimerOperationCompleted, userState)
        End Sub
        
        Private Sub OnDeleteTimerOperationCompleted(ByVal arg As Object)
            If (Not (Me.DeleteTimerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results is dropped here too; only the error, cancel flag and user state reach
                ' DeleteTimerCompleted.
                RaiseEvent DeleteTimerCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The action string is split over two source lines with the &amp; operator and joined into
        ''' one constant, so an edit must keep both halves together to preserve the exact action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/CheckConnectivityOfCo"& _ 
            "ntractor", RequestElementName:="CheckConnectivityOfContractorRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckConnectivityOfContractor(ByVal ContractorId As String, ByVal SystemSelector As SystemSelectorEnum, <System.Xml.Serialization.XmlIgnore()> ByVal SystemSelectorSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("Version")> String
            ' SystemSelectorSpecified is marked XmlIgnore, so it is not sent as an element of its
            ' own. Under the XmlSerializer Specified convention it instead decides whether
            ' SystemSelector is written at all. For example, any enum value passed with
            ' SystemSelectorSpecified False produces a request holding only ContractorId.
            Dim results() As Object = Me.Invoke("CheckConnectivityOfContractor", New Object() {ContractorId, SystemSelector, SystemSelectorSpecified})
            ' results(0) holds the reply's Version element, and CType to String leaves a Nothing
            ' result as Nothing for the caller to handle.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub CheckConnectivityOfContractorAsync(ByVal ContractorId As String, ByVal SystemSelector As SystemSelectorEnum, ByVal SystemSelectorSpecified As Boolean)
            ' Passes the Specified flag through unchanged, so the async call omits or sends
            ' SystemSelector exactly as the blocking call does.
            Me.CheckConnectivityOfContractorAsync(ContractorId, SystemSelector, SystemSelectorSpecified, Nothing)
        End Sub
        
        Public Overloads Sub CheckConnectivityOfContractorAsync(ByVal ContractorId As String, ByVal SystemSelector As SystemSelectorEnum, ByVal SystemSelectorSpecified As Boolean, ByVal userState As Object)
            If (Me.CheckConnectivityOfContractorOperationCompleted Is Nothing) Then
                Me.CheckConnectivityOfContractorOperationCompleted = AddressOf Me.OnCheckConnectivityOfContractorOperationCompleted
            End If
            ' The three values, including the flag, go into the array in declaration order. They
            ' are matched to the parameters of CheckConnectivityOfContractor by position, so
            ' reordering them would misassign the arguments.
            Me.InvokeAsync("CheckConnectivityOfContractor", New Object() {ContractorId, SystemSelector, SystemSelectorSpecified}, Me.CheckConnectivityOfContractorOperationCompleted, userState)
        End Sub
        
        Private Sub OnCheckConnectivityOfContractorOperationCompleted(ByVal arg As Object)
            If (Not (Me.CheckConnectivityOfContractorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Unlike the timer handlers, this one passes the Results array on, so subscribers
                ' can get the returned Version from the event when Error is Nothing.
                RaiseEvent CheckConnectivityOfContractorCompleted(Me, New CheckConnectivityOfContractorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' The reply's Id element becomes the function's String result, giving the caller the
        ''' identifier the service reports for the saved catalog.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveCatalog", RequestElementName:="SaveCatalogRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveCatalog(ByVal Catalog As Catalog) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
            ' The single Catalog is wrapped in a one-element Object array, and the Id comes back
            ' as the first reply value in results(0).
            Dim results() As Object = Me.Invoke("SaveCatalog", New Object() {Catalog})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SaveCatalogAsync(ByVal Catalog As Catalog)
            Me.SaveCatalogAsync(Catalog, Nothing)
        End Sub
        
        Public Overloads Sub SaveCatalogAsync(ByVal Catalog As Catalog, ByVal userState As Object)
            If (Me.SaveCatalogOperationCompleted Is Nothing) Then
                Me.SaveCatalogOperationCompleted = AddressOf Me.OnSaveCatalogOperationCompleted
            End If
            ' Each pending call carries its own userState. If a distinct object is passed per
            ' call, a SaveCatalogCompleted subscriber can match each reply to its request when
            ' several saves run at once.
            Me.InvokeAsync("SaveCatalog", New Object() {Catalog}, Me.SaveCatalogOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveCatalogOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array goes into SaveCatalogCompletedEventArgs, so the new Id
                ' travels with the event; SaveCatalogAsync itself returns nothing.
                RaiseEvent SaveCatalogCompleted(Me, New SaveCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Looks up a catalog by its string Id. The reply's Catalog element is deserialized
        ''' directly into the Catalog type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetCatalog", RequestElementName:="GetCatalogRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCatalog(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("Catalog")> Catalog
            Dim results() As Object = Me.Invoke("GetCatalog", New Object() {Id})
            ' A Nothing result stays Nothing through CType, so callers should test the returned
            ' Catalog before using it.
            Return CType(results(0),Catalog)
        End Function
        
        Public Overloads Sub GetCatalogAsync(ByVal Id As String)
            Me.GetCatalogAsync(Id, Nothing)
        End Sub
        
        Public Overloads Sub GetCatalogAsync(ByVal Id As String, ByVal userState As Object)
            ' Like every operation here, GetCatalog keeps its own delegate field. Completions of
            ' the single lookup and of the GetCatalogs search therefore never cross events.
            If (Me.GetCatalogOperationCompleted Is Nothing) Then
                Me.GetCatalogOperationCompleted = AddressOf Me.OnGetCatalogOperationCompleted
            End If
            Me.InvokeAsync("GetCatalog", New Object() {Id}, Me.GetCatalogOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCatalogOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCatalogCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array, holding the deserialized Catalog, is forwarded to the typed
                ' event arguments along with error, cancel flag and user state.
                RaiseEvent GetCatalogCompleted(Me, New GetCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends one CatalogSearchCriteria object as the only child of GetCatalogsRequest and reads
        ''' back an array from the Catalogs element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetCatalogs", RequestElementName:="GetCatalogsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCatalogs(ByVal SearchCriteria As CatalogSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("Catalogs")> Catalog()
            Dim results() As Object = Me.Invoke("GetCatalogs", New Object() {SearchCriteria})
            ' CType on the array only checks its type; the elements are the Catalog objects the
            ' serializer built. A Nothing result stays Nothing, so callers should not index it
            ' without checking.
            Return CType(results(0),Catalog())
        End Function
        
        Public Overloads Sub GetCatalogsAsync(ByVal SearchCriteria As CatalogSearchCriteria)
            Me.GetCatalogsAsync(SearchCriteria, Nothing)
        End Sub
        
        Public Overloads Sub GetCatalogsAsync(ByVal SearchCriteria As CatalogSearchCriteria, ByVal userState As Object)
            If (Me.GetCatalogsOperationCompleted Is Nothing) Then
                Me.GetCatalogsOperationCompleted = AddressOf Me.OnGetCatalogsOperationCompleted
            End If
            ' The criteria object is sent as it is at the moment of this call, so later changes to
            ' it on the caller's side do not affect a request already serialized.
            Me.InvokeAsync("GetCatalogs", New Object() {SearchCriteria}, Me.GetCatalogsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetCatalogsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCatalogsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards Results so subscribers can read the Catalog array once Error is
                ' Nothing.
                RaiseEvent GetCatalogsCompleted(Me, New GetCatalogsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Unlike SaveCatalog, this operation takes the target CatalogId separately from the
        ''' CatalogData payload, and the reply is a Boolean Result element instead of an Id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveCatalogData", RequestElementName:="SaveCatalogDataRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveCatalogData(ByVal CatalogId As String, ByVal CatalogData As CatalogData) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' The two arguments are placed in signature order. Swapping them in the array would
            ' break serialization, because the values are matched to parameters by position.
            Dim results() As Object = Me.Invoke("SaveCatalogData", New Object() {CatalogId, CatalogData})
            ' CType from Object to Boolean turns a Nothing result into False, so the caller cannot
            ' tell an absent value from an explicit False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub SaveCatalogDataAsync(ByVal CatalogId As String, ByVal CatalogData As CatalogData)
            Me.SaveCatalogDataAsync(CatalogId, CatalogData, Nothing)
        End Sub
        
        Public Overloads Sub SaveCatalogDataAsync(ByVal CatalogId As String, ByVal CatalogData As CatalogData, ByVal userState As Object)
            If (Me.SaveCatalogDataOperationCompleted Is Nothing) Then
                Me.SaveCatalogDataOperationCompleted = AddressOf Me.OnSaveCatalogDataOperationCompleted
            End If
            ' The async path sends the same two-element array, in the same order, as the blocking
            ' call.
            Me.InvokeAsync("SaveCatalogData", New Object() {CatalogId, CatalogData}, Me.SaveCatalogDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveCatalogDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveCatalogDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean outcome stays inside Results; a subscriber needs both Error Nothing
                ' and a True result to treat the data as saved.
                RaiseEvent SaveCatalogDataCompleted(Me, New SaveCatalogDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Sends only the ContractorId and receives a Boolean from the Result element, converted
        ''' the same way as in SaveCatalogData.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/ImportContractorData", RequestElementName:="ImportContractorDataRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ImportContractorData(ByVal ContractorId As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            Dim results() As Object = Me.Invoke("ImportContractorData", New Object() {ContractorId})
            Return CType(results(0),Boolean)
        End Function
        
        Public Overloads Sub ImportContractorDataAsync(ByVal ContractorId As String)
            Me.ImportContractorDataAsync(ContractorId, Nothing)
        End Sub
        
        Public Overloads Sub ImportContractorDataAsync(ByVal ContractorId As String, ByVal userState As Object)
            ' The delegate is assigned only on the first call, so repeated
            ' ImportContractorDataAsync calls reuse one callback instead of creating new ones.
            If (Me.ImportContractorDataOperationCompleted Is Nothing) Then
                Me.ImportContractorDataOperationCompleted = AddressOf Me.OnImportContractorDataOperationCompleted
            End If
            Me.InvokeAsync("ImportContractorData", New Object() {ContractorId}, Me.ImportContractorDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnImportContractorDataOperationCompleted(ByVal arg As Object)
            If (Not (Me.ImportContractorDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Results array is passed on so subscribers can read the Boolean Result; when
                ' the call failed, Error is set and should be checked first.
                RaiseEvent ImportContractorDataCompleted(Me, New ImportContractorDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Saves an Organization and, like SaveCatalog and SaveDestination, returns the reply's Id
        ''' element as a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveOrganization", RequestElementName:="SaveOrganizationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveOrganization(ByVal Organization As Organization) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
            Dim results() As Object = Me.Invoke("SaveOrganization", New Object() {Organization})
            ' A Nothing reply value stays Nothing after the String cast.
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SaveOrganizationAsync(ByVal Organization As Organization)
            Me.SaveOrganizationAsync(Organization, Nothing)
        End Sub
        
        Public Overloads Sub SaveOrganizationAsync(ByVal Organization As Organization, ByVal userState As Object)
            If (Me.SaveOrganizationOperationCompleted Is Nothing) Then
                Me.SaveOrganizationOperationCompleted = AddressOf Me.OnSaveOrganizationOperationCompleted
            End If
            ' Organization is wrapped as the single request argument, matching the one parameter
            ' of SaveOrganization.
            Me.InvokeAsync("SaveOrganization", New Object() {Organization}, Me.SaveOrganizationOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveOrganizationOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveOrganizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveOrganizationCompleted(Me, New SaveOrganizationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fetches one Organization by Id from the Organization reply element, following the same
        ''' shape as GetCatalog.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetOrganization", RequestElementName:="GetOrganizationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrganization(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("Organization")> Organization
            Dim results() As Object = Me.Invoke("GetOrganization", New Object() {Id})
            ' The cast to Organization passes Nothing through, so a caller must check the result
            ' before dereferencing it.
            Return CType(results(0),Organization)
        End Function
        
        Public Overloads Sub GetOrganizationAsync(ByVal Id As String)
            Me.GetOrganizationAsync(Id, Nothing)
        End Sub
        
        Public Overloads Sub GetOrganizationAsync(ByVal Id As String, ByVal userState As Object)
            If (Me.GetOrganizationOperationCompleted Is Nothing) Then
                Me.GetOrganizationOperationCompleted = AddressOf Me.OnGetOrganizationOperationCompleted
            End If
            Me.InvokeAsync("GetOrganization", New Object() {Id}, Me.GetOrganizationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOrganizationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetOrganizationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetOrganizationCompleted(Me, New GetOrganizationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes an OrganizationSearchCriteria and returns the array found under the Organizations
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetOrganizations", RequestElementName:="GetOrganizationsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOrganizations(ByVal SearchCriteria As OrganizationSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("Organizations")> Organization()
            Dim results() As Object = Me.Invoke("GetOrganizations", New Object() {SearchCriteria})
            ' The array is returned as deserialized; this method does no filtering or ordering of
            ' its own.
            Return CType(results(0),Organization())
        End Function
        
        Public Overloads Sub GetOrganizationsAsync(ByVal SearchCriteria As OrganizationSearchCriteria)
            Me.GetOrganizationsAsync(SearchCriteria, Nothing)
        End Sub
        
        Public Overloads Sub GetOrganizationsAsync(ByVal SearchCriteria As OrganizationSearchCriteria, ByVal userState As Object)
            If (Me.GetOrganizationsOperationCompleted Is Nothing) Then
                Me.GetOrganizationsOperationCompleted = AddressOf Me.OnGetOrganizationsOperationCompleted
            End If
            Me.InvokeAsync("GetOrganizations", New Object() {SearchCriteria}, Me.GetOrganizationsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetOrganizationsOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetOrganizationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries the Organization array to GetOrganizationsCompleted subscribers
                ' along with the error and user state.
                RaiseEvent GetOrganizationsCompleted(Me, New GetOrganizationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' XmlArrayItem writes each ClientProperty as a Properties element in the configuration
        ''' data namespace, nested under the PropertySet parameter element. IsNullable false means
        ''' no nil element is produced for a Nothing entry. The reply element is named result in
        ''' lower case, unlike the Result of the other Boolean operations, and must stay so to match
        ''' the response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveClientProperties", RequestElementName:="SaveClientPropertiesRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveClientProperties(<System.Xml.Serialization.XmlArrayItemAttribute("Properties", Namespace:="http://www.torvozo.com/dta/management/v10/configurationdata", IsNullable:=false)> ByVal PropertySet() As ClientProperty) As <System.Xml.Serialization.XmlElementAttribute("result")> Boolean
            ' Wrapping PropertySet in New Object() {PropertySet} keeps the whole array as one
            ' argument. Passing the ClientProperty array directly would let it be taken as the
            ' argument list itself.
            Dim results() As Object = Me.Invoke("SaveClientProperties", New Object() {PropertySet})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The async overloads carry no XmlArrayItem attribute. Serialization still follows the
        ''' attributes on SaveClientProperties, because InvokeAsync looks that method up by the name
        ''' string.
        ''' </summary>
        Public Overloads Sub SaveClientPropertiesAsync(ByVal PropertySet() As ClientProperty)
            Me.SaveClientPropertiesAsync(PropertySet, Nothing)
        End Sub
        
        Public Overloads Sub SaveClientPropertiesAsync(ByVal PropertySet() As ClientProperty, ByVal userState As Object)
            If (Me.SaveClientPropertiesOperationCompleted Is Nothing) Then
                Me.SaveClientPropertiesOperationCompleted = AddressOf Me.OnSaveClientPropertiesOperationCompleted
            End If
            ' Uses the same single-element wrapping as the blocking call, for the same reason.
            Me.InvokeAsync("SaveClientProperties", New Object() {PropertySet}, Me.SaveClientPropertiesOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveClientPropertiesOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveClientPropertiesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Forwards Results so the Boolean result reaches SaveClientPropertiesCompleted
                ' subscribers.
                RaiseEvent SaveClientPropertiesCompleted(Me, New SaveClientPropertiesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Saves a Destination and returns the reply's Id element as a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveDestination", RequestElementName:="SaveDestinationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveDestination(ByVal Destination As Destination) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
            Dim results() As Object = Me.Invoke("SaveDestination", New Object() {Destination})
            Return CType(results(0),String)
        End Function
        
        Public Overloads Sub SaveDestinationAsync(ByVal Destination As Destination)
            Me.SaveDestinationAsync(Destination, Nothing)
        End Sub
        
        Public Overloads Sub SaveDestinationAsync(ByVal Destination As Destination, ByVal userState As Object)
            If (Me.SaveDestinationOperationCompleted Is Nothing) Then
                Me.SaveDestinationOperationCompleted = AddressOf Me.OnSaveDestinationOperationCompleted
            End If
            ' The Destination goes out as the only request argument. Completion is reported
            ' through SaveDestinationCompleted, whose Results carry the Id.
            Me.InvokeAsync("SaveDestination", New Object() {Destination}, Me.SaveDestinationOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveDestinationOperationCompleted(ByVal arg As Object)
            If (Not (Me.SaveDestinationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent SaveDestinationCompleted(Me, New SaveDestinationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Fetches one Destination by Id from the Destination reply element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetDestination", RequestElementName:="GetDestinationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDestination(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("Destination")> Destination
            Dim results() As Object = Me.Invoke("GetDestination", New Object() {Id})
            ' A Nothing reply passes through the cast unchanged and reaches the caller as Nothing.
            Return CType(results(0),Destination)
        End Function
        
        Public Overloads Sub GetDestinationAsync(ByVal Id As String)
            Me.GetDestinationAsync(Id, Nothing)
        End Sub
        
        Public Overloads Sub GetDestinationAsync(ByVal Id As String, ByVal userState As Object)
            If (Me.GetDestinationOperationCompleted Is Nothing) Then
                Me.GetDestinationOperationCompleted = AddressOf Me.OnGetDestinationOperationCompleted
            End If
            Me.InvokeAsync("GetDestination", New Object() {Id}, Me.GetDestinationOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDestinationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetDestinationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetDestinationCompleted(Me, New GetDestinationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Takes a DestinationSearchCriteria and returns the array under the Destinations element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetDestinations", RequestElementName:="GetDestinationsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDestinations(ByVal SearchCriteria As DestinationSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("Destinations")> Destination()
            Dim results() As Object = Me.Invoke("GetDestinations", New Object() {SearchCriteria})
            ' The cast keeps the serializer-built array as is; a Nothing result stays Nothing.
            Return CType(results(0),Destination())
        End Function
        
        Public Overloads Sub GetDestinationsAsync(ByVal SearchCriteria As DestinationSearchCriteria)
            Me.GetDestinationsAsync(SearchCriteria, Nothing)
        End Sub
        
        Public Overloads Sub GetDestinationsAsync(ByVal SearchCriteria As DestinationSearchCriteria, ByVal userState As Object)
            If (Me.GetDestinationsOperationCompleted Is Nothing) Then
                Me.GetDestinationsOperationCompleted = AddressOf Me.OnGetDestinationsOperationCompleted
            End If
            ' The completion delegate was prepared just above, so the callback exists before any
            ' reply can arrive.
            Me.InvokeAsync("GetDestinations", New Object() {SearchCriteria}, Me.GetDestinationsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetDestinationsOperationCompleted(ByVal arg As Object)
            ' With no GetDestinationsCompleted subscriber, the reply and any error are discarded,
            ' as in every handler here.
            If (Not (Me.GetDestinationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results carries the Destination array to subscribers, who should read it only
                ' when Error is Nothing and Cancelled is False.
                RaiseEvent GetDestinationsCompleted(Me, New GetDestinationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
