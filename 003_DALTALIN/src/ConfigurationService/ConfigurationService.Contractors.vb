' Client-side SOAP calls for a configuration web service: version lookup, saving and finding
' contractors, access configurations, paged transaction logs, and the links between contractors
' and sales channels in both directions. Every operation has the same three parts. A synchronous
' function calls Invoke and casts entries of the returned object array. A pair of async overloads
' starts InvokeAsync, with the short overload passing a Nothing user state. A private callback
' wraps the InvokeCompletedEventArgs in a typed argument and raises the matching Completed event.
' The attributes on each function fix the SOAP action, the request element name, the literal
' wrapped message shape and a header taken from the AuthenticationHeaderValue member, so the XML
' sent depends on them and not on the .NET member names.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ConfigurationService
    
    Partial Public Class ConfigurationService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        '''<remarks/>
        Public Event GetPointOfSaleByDeviceIdCompleted As GetPointOfSaleByDeviceIdCompletedEventHandler
        
        '''<remarks/>
        Public Event SaveMessageCompleted As SaveMessageCompletedEventHandler
        
        '''<remarks/>
        Public Event GetMessagesCompleted As GetMessagesCompletedEventHandler
        
        '''<remarks/>
        Public Event DeleteMessagesCompleted As DeleteMessagesCompletedEventHandler
        
        '''<remarks/>
        Public Event GetNotificationsCompleted As GetNotificationsCompletedEventHandler
        
        '''<remarks/>
        Public Event SavePublicKeyListCompleted As SavePublicKeyListCompletedEventHandler
        
        '''<remarks/>
        Public Event GetPublicKeyListCompleted As GetPublicKeyListCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetVersion", RequestElementName:="GetVersionRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetVersion(ByRef ServiceName As String, ByRef MajorVersion As String, ByRef MinorVersion As String, ByRef SystemDate As Date, ByRef SystemVersion As String) As <System.Xml.Serialization.XmlElementAttribute("SystemName")> String
            ' An empty argument array sends a GetVersionRequest with no children. Invoke returns
            ' the response parts as an object array: the return value (the SystemName element) at
            ' index 0, then the ByRef parameters in declaration order. If Invoke throws on a SOAP
            ' fault, none of the ByRef arguments are assigned.
            Dim results() As Object = Me.Invoke("GetVersion", New Object(-1) {})
            ServiceName = CType(results(1),String)
            MajorVersion = CType(results(2),String)
            MinorVersion = CType(results(3),String)
            ' The serializer has already turned this element into a Date, so the cast only unboxes
            ' it. Reordering the ByRef parameters in the signature would shift every index used
            ' here.
            SystemDate = CType(results(4),Date)
            SystemVersion = CType(results(5),String)
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetVersionAsync()
            ' Passes Nothing as the user state, so the completion event's UserState is Nothing.
            ' Use the other overload when overlapping GetVersion calls must be told apart.
            Me.GetVersionAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVersionAsync(ByVal userState As Object)
            ' The callback delegate is created on the first async call and stored in the field, so
            ' later calls reuse it instead of building a new one each time.
            If (Me.GetVersionOperationCompleted Is Nothing) Then
                Me.GetVersionOperationCompleted = AddressOf Me.OnGetVersionOperationCompleted
            End If
            ' InvokeAsync returns at once and the request runs in the background. The callback is
            ' later posted through the synchronization context captured here, so a UI caller gets
            ' its handler on the thread that started the call.
            Me.InvokeAsync("GetVersion", New Object(-1) {}, Me.GetVersionOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Adapts the generic completion data to the typed event by passing Results, Error,
        ''' Cancelled and UserState through unchanged.
        ''' </summary>
        Private Sub OnGetVersionOperationCompleted(ByVal arg As Object)
            ' GetVersionCompletedEvent is the hidden backing field of the event. With no handler
            ' attached, the result, including any error, is dropped without notice.
            If (Not (Me.GetVersionCompletedEvent) Is Nothing) Then
                ' InvokeAsync hands its callback an InvokeCompletedEventArgs boxed as Object,
                ' which this cast recovers.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetVersionCompleted(Me, New GetVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveContractor", RequestElementName:="SaveContractorRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveContractor(ByVal Contractor As Contractor) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
            ' The Contractor is serialized as one complex child of SaveContractorRequest. The
            ' reply's Id element is the only result, at index 0, and is returned as a string.
            Dim results() As Object = Me.Invoke("SaveContractor", New Object() {Contractor})
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SaveContractorAsync(ByVal Contractor As Contractor)
            ' Same as the two-argument overload with a Nothing user state.
            Me.SaveContractorAsync(Contractor, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SaveContractorAsync(ByVal Contractor As Contractor, ByVal userState As Object)
            ' Same create-once-then-reuse rule for the SaveContractor callback field.
            If (Me.SaveContractorOperationCompleted Is Nothing) Then
                Me.SaveContractorOperationCompleted = AddressOf Me.OnSaveContractorOperationCompleted
            End If
            ' The argument array must match the one used by the synchronous SaveContractor, so
            ' both paths produce the same request body.
            Me.InvokeAsync("SaveContractor", New Object() {Contractor}, Me.SaveContractorOperationCompleted, userState)
        End Sub
        
        Private Sub OnSaveContractorOperationCompleted(ByVal arg As Object)
            ' Without a subscriber to SaveContractorCompleted, the returned Id and any fault are
            ' discarded.
            If (Not (Me.SaveContractorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The raw Results array goes into SaveContractorCompletedEventArgs unchanged, so
                ' the Id stays at index 0 there too.
                RaiseEvent SaveContractorCompleted(Me, New SaveContractorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetContractor", RequestElementName:="GetContractorRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContractor(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("Contractor")> Contractor
            ' Sends the identifier as the Id child of GetContractorRequest and casts the single
            ' response element, named Contractor by the return attribute. A Nothing entry casts to
            ' Nothing, so callers should check the result before using it.
            Dim results() As Object = Me.Invoke("GetContractor", New Object() {Id})
            Return CType(results(0),Contractor)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContractorAsync(ByVal Id As String)
            ' Convenience overload that forwards a Nothing user state.
            Me.GetContractorAsync(Id, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContractorAsync(ByVal Id As String, ByVal userState As Object)
            ' Lazily caches the GetContractor completion delegate.
            If (Me.GetContractorOperationCompleted Is Nothing) Then
                Me.GetContractorOperationCompleted = AddressOf Me.OnGetContractorOperationCompleted
            End If
            ' The Id sits in the same position as in the synchronous call, keeping the two request
            ' shapes identical.
            Me.InvokeAsync("GetContractor", New Object() {Id}, Me.GetContractorOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetContractorOperationCompleted(ByVal arg As Object)
            ' The completion is delivered only when a GetContractorCompleted handler is attached.
            If (Not (Me.GetContractorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContractorCompleted(Me, New GetContractorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetContractors", RequestElementName:="GetContractorsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContractors(ByVal SearchCriteria As ContractorSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("Contractors")> Contractor()
            ' ContractorSearchCriteria travels as one complex element. XmlElementAttribute on an
            ' array return means the contractors come back as repeated Contractors elements
            ' without an outer wrapper.
            Dim results() As Object = Me.Invoke("GetContractors", New Object() {SearchCriteria})
            Return CType(results(0),Contractor())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContractorsAsync(ByVal SearchCriteria As ContractorSearchCriteria)
            ' Forwards a Nothing user state to the full overload.
            Me.GetContractorsAsync(SearchCriteria, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContractorsAsync(ByVal SearchCriteria As ContractorSearchCriteria, ByVal userState As Object)
            ' Lazily caches the GetContractors completion delegate.
            If (Me.GetContractorsOperationCompleted Is Nothing) Then
                Me.GetContractorsOperationCompleted = AddressOf Me.OnGetContractorsOperationCompleted
            End If
            ' The search criteria object is sent exactly as in the synchronous form.
            Me.InvokeAsync("GetContractors", New Object() {SearchCriteria}, Me.GetContractorsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetContractorsOperationCompleted(ByVal arg As Object)
            ' A missing GetContractorsCompleted subscriber means the search result is silently
            ' lost.
            If (Not (Me.GetContractorsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContractorsCompleted(Me, New GetContractorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAccessConfigurations", RequestElementName:="GetAccessConfigurationsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAccessConfigurations(ByVal ContractorId As String) As <System.Xml.Serialization.XmlElementAttribute("AccessConfigurations")> AccessConfiguration()
            ' Same request shape as GetContractor, keyed by ContractorId, but the reply is cast to
            ' an array of AccessConfiguration read from repeated AccessConfigurations elements.
            Dim results() As Object = Me.Invoke("GetAccessConfigurations", New Object() {ContractorId})
            Return CType(results(0),AccessConfiguration())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAccessConfigurationsAsync(ByVal ContractorId As String)
            ' Short overload with a Nothing user state.
            Me.GetAccessConfigurationsAsync(ContractorId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAccessConfigurationsAsync(ByVal ContractorId As String, ByVal userState As Object)
            ' Lazily caches the GetAccessConfigurations completion delegate.
            If (Me.GetAccessConfigurationsOperationCompleted Is Nothing) Then
                Me.GetAccessConfigurationsOperationCompleted = AddressOf Me.OnGetAccessConfigurationsOperationCompleted
            End If
            Me.InvokeAsync("GetAccessConfigurations", New Object() {ContractorId}, Me.GetAccessConfigurationsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetAccessConfigurationsOperationCompleted(ByVal arg As Object)
            ' Raises GetAccessConfigurationsCompleted only if a handler is attached.
            If (Not (Me.GetAccessConfigurationsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetAccessConfigurationsCompleted(Me, New GetAccessConfigurationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetTxLogMessages", RequestElementName:="GetTxLogMessagesRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTxLogMessages(ByVal SearchCriteria As TxLogSearchCriteria, ByVal PagingRequest As PagingRequest, ByRef PagingResult As PagingResult) As <System.Xml.Serialization.XmlArrayAttribute("TxLogList"),  _
             System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://www.torvozo.com/dta/management/v10/txlogdata", IsNullable:=false)> TxLog()
            ' Only the search criteria and paging request are sent. PagingResult is ByRef but
            ' output-only: it never goes into the argument array, so any value the caller passes
            ' in is replaced from the response.
            Dim results() As Object = Me.Invoke("GetTxLogMessages", New Object() {SearchCriteria, PagingRequest})
            ' Index 1 is the first out part after the return value. If Invoke throws, this line is
            ' skipped and PagingResult keeps the caller's value.
            PagingResult = CType(results(1),PagingResult)
            ' The list arrives wrapped in a TxLogList element, with item elements in a namespace
            ' separate from the request namespace. IsNullable False means items are not written as
            ' nil elements.
            Return CType(results(0),TxLog())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetTxLogMessagesAsync(ByVal SearchCriteria As TxLogSearchCriteria, ByVal PagingRequest As PagingRequest)
            ' The async form has no PagingResult parameter. The paging result reaches the handler
            ' only inside the Results array passed to GetTxLogMessagesCompletedEventArgs.
            Me.GetTxLogMessagesAsync(SearchCriteria, PagingRequest, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetTxLogMessagesAsync(ByVal SearchCriteria As TxLogSearchCriteria, ByVal PagingRequest As PagingRequest, ByVal userState As Object)
            ' Lazily caches the GetTxLogMessages completion delegate.
            If (Me.GetTxLogMessagesOperationCompleted Is Nothing) Then
                Me.GetTxLogMessagesOperationCompleted = AddressOf Me.OnGetTxLogMessagesOperationCompleted
            End If
            ' Both request parts go in declaration order, matching the synchronous call.
            Me.InvokeAsync("GetTxLogMessages", New Object() {SearchCriteria, PagingRequest}, Me.GetTxLogMessagesOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetTxLogMessagesOperationCompleted(ByVal arg As Object)
            ' Without a GetTxLogMessagesCompleted handler, both the log page and its paging result
            ' are dropped.
            If (Not (Me.GetTxLogMessagesCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results still holds the log array at index 0 and the paging result at index 1,
                ' as in the synchronous path.
                RaiseEvent GetTxLogMessagesCompleted(Me, New GetTxLogMessagesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetContractorSalesChannels", RequestElementName:="GetContractorSalesChannelsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContractorSalesChannels(ByVal ContractorId As String) As <System.Xml.Serialization.XmlElementAttribute("SalesChannels")> SalesChannel()
            ' Looks up the sales channels for one contractor and casts the repeated SalesChannels
            ' elements to an array of SalesChannel.
            Dim results() As Object = Me.Invoke("GetContractorSalesChannels", New Object() {ContractorId})
            Return CType(results(0),SalesChannel())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContractorSalesChannelsAsync(ByVal ContractorId As String)
            ' Forwards a Nothing user state.
            Me.GetContractorSalesChannelsAsync(ContractorId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContractorSalesChannelsAsync(ByVal ContractorId As String, ByVal userState As Object)
            ' Lazily caches the GetContractorSalesChannels completion delegate.
            If (Me.GetContractorSalesChannelsOperationCompleted Is Nothing) Then
                Me.GetContractorSalesChannelsOperationCompleted = AddressOf Me.OnGetContractorSalesChannelsOperationCompleted
            End If
            Me.InvokeAsync("GetContractorSalesChannels", New Object() {ContractorId}, Me.GetContractorSalesChannelsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetContractorSalesChannelsOperationCompleted(ByVal arg As Object)
            ' Raises the typed event only when a handler is attached.
            If (Not (Me.GetContractorSalesChannelsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContractorSalesChannelsCompleted(Me, New GetContractorSalesChannelsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetContractorSalesChannelsData", RequestElementName:="GetContractorSalesChannelsDataRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContractorSalesChannelsData(<System.Xml.Serialization.XmlElementAttribute("ContractorIds")> ByVal ContractorIds() As String) As <System.Xml.Serialization.XmlElementAttribute("ContractorSalesChannels")> ContractorSalesChannelsData()
            ' The XmlElementAttribute on ContractorIds makes each identifier its own repeated
            ' ContractorIds element instead of a nested array. An empty array sends no identifier
            ' elements at all. The reply is cast to an array of ContractorSalesChannelsData.
            Dim results() As Object = Me.Invoke("GetContractorSalesChannelsData", New Object() {ContractorIds})
            Return CType(results(0),ContractorSalesChannelsData())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContractorSalesChannelsDataAsync(ByVal ContractorIds() As String)
            ' Short overload passing a Nothing user state.
            Me.GetContractorSalesChannelsDataAsync(ContractorIds, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContractorSalesChannelsDataAsync(ByVal ContractorIds() As String, ByVal userState As Object)
            ' Lazily caches the GetContractorSalesChannelsData completion delegate.
            If (Me.GetContractorSalesChannelsDataOperationCompleted Is Nothing) Then
                Me.GetContractorSalesChannelsDataOperationCompleted = AddressOf Me.OnGetContractorSalesChannelsDataOperationCompleted
            End If
            ' The whole identifier array is one entry of the argument array, matching the single
            ' parameter of the synchronous call.
            Me.InvokeAsync("GetContractorSalesChannelsData", New Object() {ContractorIds}, Me.GetContractorSalesChannelsDataOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetContractorSalesChannelsDataOperationCompleted(ByVal arg As Object)
            ' Batch results are discarded when no GetContractorSalesChannelsDataCompleted handler
            ' is attached.
            If (Not (Me.GetContractorSalesChannelsDataCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetContractorSalesChannelsDataCompleted(Me, New GetContractorSalesChannelsDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetSalesChannelContractors", RequestElementName:="GetSalesChannelContractorsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSalesChannelContractors(ByVal SalesChannelId As String) As <System.Xml.Serialization.XmlElementAttribute("Contractors")> Contractor()
            ' Reverse of GetContractorSalesChannels: takes a sales channel identifier and returns
            ' the linked contractors under the same Contractors element name used by
            ' GetContractors.
            Dim results() As Object = Me.Invoke("GetSalesChannelContractors", New Object() {SalesChannelId})
            Return CType(results(0),Contractor())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSalesChannelContractorsAsync(ByVal SalesChannelId As String)
            ' Forwards a Nothing user state.
            Me.GetSalesChannelContractorsAsync(SalesChannelId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSalesChannelContractorsAsync(ByVal SalesChannelId As String, ByVal userState As Object)
            ' Lazily caches the GetSalesChannelContractors completion delegate.
            If (Me.GetSalesChannelContractorsOperationCompleted Is Nothing) Then
                Me.GetSalesChannelContractorsOperationCompleted = AddressOf Me.OnGetSalesChannelContractorsOperationCompleted
            End If
            Me.InvokeAsync("GetSalesChannelContractors", New Object() {SalesChannelId}, Me.GetSalesChannelContractorsOperationCompleted, userState)
        End Sub
        
        Private Sub OnGetSalesChannelContractorsOperationCompleted(ByVal arg As Object)
            ' Raises GetSalesChannelContractorsCompleted only when subscribed.
            If (Not (Me.GetSalesChannelContractorsCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent GetSalesChannelContractorsCompleted(Me, New GetSalesChannelContractorsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetSalesChannelContractorsData", RequestElementName:="GetSalesChannelContractorsDataRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSalesChannelContractorsData(<System.Xml.Serialization.XmlElementAttribute("SalesChannelIds")> ByVal SalesChannelIds() As String) As <System.Xml.Serialization.XmlElementAttribute("SalesChannelContractors")> SalesChannelContractorsData()
            ' Batch form of the lookup above. SalesChannelIds is sent as repeated elements, and
            ' the reply is cast to an array of SalesChannelContractorsData.
            Dim results() As Object = Me.Invoke("GetSalesChannelContractorsData", New Object() {SalesChannelIds})
            Return CType(results(0),SalesChannelContractorsData())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSalesChannelContractorsDataAsync(ByVal SalesChannelIds() As String)
            ' Short overload with a Nothing user state.
            Me.GetSalesChannelContractorsDataAsync(SalesChannelIds, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSalesChannelContractorsDataAsync(ByVal SalesChannelIds() As String, ByVal userState As Object)
            ' Lazily caches the completion delegate that points at
            ' OnGetSalesChannelContractorsDataOperationCompleted.
            If (Me.GetSalesChannelContractorsDataOperationCompleted Is Nothing) Then
                Me.GetSalesChannelContractorsDataOperationCompleted = AddressOf Me.OnGetSalesChannelContractorsDataOperationCompleted
            End If
            ' The user state given here comes back with the completion, so overlapping batch
            ' lookups can be matched to their requests.
            Me.InvokeAsync("GetSalesChannelContractorsData", New Object() {SalesChannelIds}, Me.GetSalesChannelContractorsDataOperationCompleted, userState)
        End Sub
        
    End Class
    
End Namespace
