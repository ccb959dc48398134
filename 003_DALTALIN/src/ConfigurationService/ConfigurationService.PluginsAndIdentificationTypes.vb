' Client-side SOAP proxy calls for the configuration service. They assign sales channels to sales
' channels, save, read, search and delete plugins and identification types, and assign contractors
' and identification issuers to an identification type. Each operation comes as a blocking
' function that serializes its arguments through Invoke and casts the first returned object, plus
' a pair of Async subs that start the same request through InvokeAsync. The async calls share one
' lazily created callback delegate per operation, and that callback raises the operation's
' Completed event. Every operation sends the AuthenticationHeaderValue member as a SOAP header, so
' whatever it holds when a call starts travels with that call. Option Strict Off permits late
' binding and implicit narrowing here, though each result is converted with an explicit CType.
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
		''' Completion callback for the singular SetAssignedSalesChannelsOfSalesChannel operation.
		''' InvokeAsync calls it once the response, fault or cancellation is known, on the
		''' synchronization context captured when the call started, so event handlers run there
		''' rather than on a worker thread.
		''' </summary>
		Private Sub OnSetAssignedSalesChannelsOfSalesChannelOperationCompleted(ByVal arg As Object)
			' SetAssignedSalesChannelsOfSalesChannelCompletedEvent is the hidden backing field VB
			' creates for the event. It is Nothing when no handler is attached, and then the
			' outcome, including any error, is dropped without notice.
			If (Not (Me.SetAssignedSalesChannelsOfSalesChannelCompletedEvent) Is Nothing) Then
				' The base class passes an InvokeCompletedEventArgs here; the cast would throw
				' InvalidCastException for any other argument.
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				' Results is the raw object array from the response, with the return value at
				' index 0. Error holds the SOAP fault or transport exception that the blocking
				' call would have thrown instead.
				RaiseEvent SetAssignedSalesChannelsOfSalesChannelCompleted(Me, New SetAssignedSalesChannelsOfSalesChannelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
		 System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedSalesChanne"& _ 
		"lsOfSalesChannels", RequestElementName:="SetAssignedSalesChannelsOfSalesChannelsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function SetAssignedSalesChannelsOfSalesChannels(<System.Xml.Serialization.XmlElementAttribute("Assignments")> ByVal Assignments() As SalesChannelAssignmentData) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
			' Invoke serializes Assignments into a wrapped
			' SetAssignedSalesChannelsOfSalesChannelsRequest element, adds
			' AuthenticationHeaderValue as a SOAP header and blocks until the reply arrives; a
			' SOAP fault is thrown from here as a SoapException. Because the parameter carries
			' XmlElement("Assignments"), each array item becomes its own sibling element: three
			' items give three Assignments elements directly inside the request, with no enclosing
			' list element.
			Dim results() As Object = Me.Invoke("SetAssignedSalesChannelsOfSalesChannels", New Object() {Assignments})
			' Index 0 holds the deserialized Result element. If that slot were Nothing, CType
			' would yield False, which cannot be told apart from an explicit false.
			Return CType(results(0),Boolean)
		End Function
		
		'''<remarks/>
		Public Overloads Sub SetAssignedSalesChannelsOfSalesChannelsAsync(ByVal Assignments() As SalesChannelAssignmentData)
			' This overload passes Nothing as user state, so completion events for calls started
			' this way carry no token to tell concurrent calls apart.
			Me.SetAssignedSalesChannelsOfSalesChannelsAsync(Assignments, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub SetAssignedSalesChannelsOfSalesChannelsAsync(ByVal Assignments() As SalesChannelAssignmentData, ByVal userState As Object)
			' The callback delegate is built on first use and kept in a field, so later async
			' calls reuse it instead of creating one per request.
			If (Me.SetAssignedSalesChannelsOfSalesChannelsOperationCompleted Is Nothing) Then
				' AddressOf binds to this instance, so the cached delegate always raises events on
				' this proxy object.
				Me.SetAssignedSalesChannelsOfSalesChannelsOperationCompleted = AddressOf Me.OnSetAssignedSalesChannelsOfSalesChannelsOperationCompleted
			End If
			' InvokeAsync returns at once, and the outcome is delivered only through the callback
			' and the SetAssignedSalesChannelsOfSalesChannelsCompleted event. The userState value
			' is also what the base class's CancelAsync takes to cancel this particular call.
			Me.InvokeAsync("SetAssignedSalesChannelsOfSalesChannels", New Object() {Assignments}, Me.SetAssignedSalesChannelsOfSalesChannelsOperationCompleted, userState)
		End Sub
		
		''' <summary>
		''' Completion callback for the plural operation. It turns the generic completion data into
		''' the operation-specific event args.
		''' </summary>
		Private Sub OnSetAssignedSalesChannelsOfSalesChannelsOperationCompleted(ByVal arg As Object)
			' All work is skipped when no handler is subscribed, since RaiseEvent would do nothing
			' in that case anyway.
			If (Not (Me.SetAssignedSalesChannelsOfSalesChannelsCompletedEvent) Is Nothing) Then
				' The generic callback argument is unwrapped here; all four completion fields are
				' read from it.
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				' When Cancelled is True or Error is set, Results does not hold a usable answer,
				' so handlers should check those two fields before reading the Boolean result.
				RaiseEvent SetAssignedSalesChannelsOfSalesChannelsCompleted(Me, New SetAssignedSalesChannelsOfSalesChannelsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
		 System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedSalesChanne"& _ 
		"lsOfSalesChannel", RequestElementName:="GetAssignedSalesChannelsOfSalesChannelRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function GetAssignedSalesChannelsOfSalesChannel(ByVal SalesChannelId As String) As <System.Xml.Serialization.XmlElementAttribute("SalesChannels")> SalesChannelSharingInfo()
			' SalesChannelId is sent as the single child of
			' GetAssignedSalesChannelsOfSalesChannelRequest. The reply's SalesChannels elements
			' are gathered into a SalesChannelSharingInfo array.
			Dim results() As Object = Me.Invoke("GetAssignedSalesChannelsOfSalesChannel", New Object() {SalesChannelId})
			' CType to an array type is a reference conversion. Nothing stays Nothing, and an
			' array of another element type throws InvalidCastException rather than being
			' converted item by item.
			Return CType(results(0),SalesChannelSharingInfo())
		End Function
		
		'''<remarks/>
		Public Overloads Sub GetAssignedSalesChannelsOfSalesChannelAsync(ByVal SalesChannelId As String)
			' This overload delegates to the two-argument overload with a Nothing user state.
			Me.GetAssignedSalesChannelsOfSalesChannelAsync(SalesChannelId, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub GetAssignedSalesChannelsOfSalesChannelAsync(ByVal SalesChannelId As String, ByVal userState As Object)
			' The Is Nothing test runs on every async call, but only the first call assigns the
			' shared callback.
			If (Me.GetAssignedSalesChannelsOfSalesChannelOperationCompleted Is Nothing) Then
				Me.GetAssignedSalesChannelsOfSalesChannelOperationCompleted = AddressOf Me.OnGetAssignedSalesChannelsOfSalesChannelOperationCompleted
			End If
			' SalesChannelId is packed into a one-element object array. The base class maps array
			' positions onto the parameters of the blocking method it finds under this name
			' string, so order and count must match that signature.
			Me.InvokeAsync("GetAssignedSalesChannelsOfSalesChannel", New Object() {SalesChannelId}, Me.GetAssignedSalesChannelsOfSalesChannelOperationCompleted, userState)
		End Sub
		
		''' <summary>
		''' Raises GetAssignedSalesChannelsOfSalesChannelCompleted for calls started by
		''' GetAssignedSalesChannelsOfSalesChannelAsync.
		''' </summary>
		Private Sub OnGetAssignedSalesChannelsOfSalesChannelOperationCompleted(ByVal arg As Object)
			If (Not (Me.GetAssignedSalesChannelsOfSalesChannelCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				' The typed args receive Results unchanged, so the SalesChannelSharingInfo array
				' sits at index 0, just as in the blocking method.
				RaiseEvent GetAssignedSalesChannelsOfSalesChannelCompleted(Me, New GetAssignedSalesChannelsOfSalesChannelCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
		 System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SavePlugin", RequestElementName:="SavePluginRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function SavePlugin(ByVal Plugin As Plugin) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
			' XmlSerializer serializes the whole Plugin object into SavePluginRequest. The reply
			' carries one Id element, which is returned as a String.
			Dim results() As Object = Me.Invoke("SavePlugin", New Object() {Plugin})
			' CType of Nothing to String yields Nothing, so a reply without an Id returns Nothing
			' instead of failing.
			Return CType(results(0),String)
		End Function
		
		'''<remarks/>
		Public Overloads Sub SavePluginAsync(ByVal Plugin As Plugin)
			' Convenience overload that supplies Nothing as user state.
			Me.SavePluginAsync(Plugin, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub SavePluginAsync(ByVal Plugin As Plugin, ByVal userState As Object)
			' The first async SavePlugin call creates the callback delegate, and every later one
			' reuses it.
			If (Me.SavePluginOperationCompleted Is Nothing) Then
				Me.SavePluginOperationCompleted = AddressOf Me.OnSavePluginOperationCompleted
			End If
			' Control returns before the request is answered. A SOAP fault or network failure
			' shows up later as the Error of SavePluginCompleted rather than as an exception here.
			Me.InvokeAsync("SavePlugin", New Object() {Plugin}, Me.SavePluginOperationCompleted, userState)
		End Sub
		
		''' <summary>
		''' Forwards the completed SavePlugin call to SavePluginCompleted subscribers.
		''' </summary>
		Private Sub OnSavePluginOperationCompleted(ByVal arg As Object)
			If (Not (Me.SavePluginCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				' On success, Results(0) is the Id string; Error and Cancelled are passed through
				' untouched.
				RaiseEvent SavePluginCompleted(Me, New SavePluginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
		 System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetPlugin", RequestElementName:="GetPluginRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function GetPlugin(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("Plugin")> PluginInfo
			' Id goes out as the only child of GetPluginRequest. The reply's Plugin element is
			' deserialized as PluginInfo, a different type from the Plugin that SavePlugin sends.
			Dim results() As Object = Me.Invoke("GetPlugin", New Object() {Id})
			' If the slot is Nothing, CType returns Nothing, and callers must handle a missing
			' plugin themselves.
			Return CType(results(0),PluginInfo)
		End Function
		
		'''<remarks/>
		Public Overloads Sub GetPluginAsync(ByVal Id As String)
			' Delegates to the two-argument overload with Nothing as user state.
			Me.GetPluginAsync(Id, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub GetPluginAsync(ByVal Id As String, ByVal userState As Object)
			' GetPluginOperationCompleted stays Nothing until the first asynchronous GetPlugin
			' call.
			If (Me.GetPluginOperationCompleted Is Nothing) Then
				Me.GetPluginOperationCompleted = AddressOf Me.OnGetPluginOperationCompleted
			End If
			' The name string must match the blocking GetPlugin method, because the base class
			' reads that method's SOAP attributes to build the request.
			Me.InvokeAsync("GetPlugin", New Object() {Id}, Me.GetPluginOperationCompleted, userState)
		End Sub
		
		''' <summary>
		''' Completion path for GetPluginAsync.
		''' </summary>
		Private Sub OnGetPluginOperationCompleted(ByVal arg As Object)
			If (Not (Me.GetPluginCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				' Wraps the four completion values for GetPluginCompleted handlers; the PluginInfo
				' is at index 0 of Results.
				RaiseEvent GetPluginCompleted(Me, New GetPluginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
		 System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetPlugins", RequestElementName:="GetPluginsRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function GetPlugins(ByVal SearchCriteria As PluginSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("Plugins")> PluginInfo()
			' SearchCriteria is serialized as one object inside GetPluginsRequest. The reply's
			' repeated Plugins elements are collected into a PluginInfo array.
			Dim results() As Object = Me.Invoke("GetPlugins", New Object() {SearchCriteria})
			' Nothing passes through the array cast unchanged, so callers must test for it as well
			' as for an empty array.
			Return CType(results(0),PluginInfo())
		End Function
		
		'''<remarks/>
		Public Overloads Sub GetPluginsAsync(ByVal SearchCriteria As PluginSearchCriteria)
			' Shortcut overload with no user state.
			Me.GetPluginsAsync(SearchCriteria, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub GetPluginsAsync(ByVal SearchCriteria As PluginSearchCriteria, ByVal userState As Object)
			' Same lazy callback setup as the other operations in this class.
			If (Me.GetPluginsOperationCompleted Is Nothing) Then
				Me.GetPluginsOperationCompleted = AddressOf Me.OnGetPluginsOperationCompleted
			End If
			' Starts the search without blocking; the results arrive in GetPluginsCompleted.
			Me.InvokeAsync("GetPlugins", New Object() {SearchCriteria}, Me.GetPluginsOperationCompleted, userState)
		End Sub
		
		''' <summary>
		''' Turns the generic result into GetPluginsCompletedEventArgs.
		''' </summary>
		Private Sub OnGetPluginsOperationCompleted(ByVal arg As Object)
			' With no handler attached, the plugin list from an async search is discarded.
			If (Not (Me.GetPluginsCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent GetPluginsCompleted(Me, New GetPluginsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
		 System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/DeletePlugin", RequestElementName:="DeletePluginRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function DeletePlugin(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
			' Sends Id inside DeletePluginRequest and blocks until the Boolean Result element
			' comes back.
			Dim results() As Object = Me.Invoke("DeletePlugin", New Object() {Id})
			' A SOAP fault is thrown by Invoke before this line is reached. A False here therefore
			' comes from the reply itself or from a Nothing slot.
			Return CType(results(0),Boolean)
		End Function
		
		'''<remarks/>
		Public Overloads Sub DeletePluginAsync(ByVal Id As String)
			' Passes Nothing as user state.
			Me.DeletePluginAsync(Id, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub DeletePluginAsync(ByVal Id As String, ByVal userState As Object)
			' The delegate is cached on the first async delete.
			If (Me.DeletePluginOperationCompleted Is Nothing) Then
				Me.DeletePluginOperationCompleted = AddressOf Me.OnDeletePluginOperationCompleted
			End If
			' Id is captured in the argument array now, so reassigning the caller's variable
			' afterwards does not change the request.
			Me.InvokeAsync("DeletePlugin", New Object() {Id}, Me.DeletePluginOperationCompleted, userState)
		End Sub
		
		''' <summary>
		''' Raises DeletePluginCompleted with the Boolean outcome boxed in Results.
		''' </summary>
		Private Sub OnDeletePluginOperationCompleted(ByVal arg As Object)
			If (Not (Me.DeletePluginCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				RaiseEvent DeletePluginCompleted(Me, New DeletePluginCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
		 System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SaveIdentificationTyp"& _ 
		"e", RequestElementName:="SaveIdentificationTypeRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function SaveIdentificationType(ByVal IdentificationType As IdentificationType) As <System.Xml.Serialization.XmlElementAttribute("Id")> String
			' The IdentificationType object goes out in SaveIdentificationTypeRequest, and the
			' reply's Id element comes back as a String, mirroring SavePlugin.
			Dim results() As Object = Me.Invoke("SaveIdentificationType", New Object() {IdentificationType})
			' Nothing in the slot becomes a Nothing String.
			Return CType(results(0),String)
		End Function
		
		'''<remarks/>
		Public Overloads Sub SaveIdentificationTypeAsync(ByVal IdentificationType As IdentificationType)
			' Delegates with a Nothing user state.
			Me.SaveIdentificationTypeAsync(IdentificationType, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub SaveIdentificationTypeAsync(ByVal IdentificationType As IdentificationType, ByVal userState As Object)
			' Builds the callback only once per proxy instance.
			If (Me.SaveIdentificationTypeOperationCompleted Is Nothing) Then
				Me.SaveIdentificationTypeOperationCompleted = AddressOf Me.OnSaveIdentificationTypeOperationCompleted
			End If
			' Non-blocking; the outcome is reported by SaveIdentificationTypeCompleted.
			Me.InvokeAsync("SaveIdentificationType", New Object() {IdentificationType}, Me.SaveIdentificationTypeOperationCompleted, userState)
		End Sub
		
		''' <summary>
		''' Completion callback for SaveIdentificationTypeAsync.
		''' </summary>
		Private Sub OnSaveIdentificationTypeOperationCompleted(ByVal arg As Object)
			If (Not (Me.SaveIdentificationTypeCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				' Results(0) holds the Id string when Error is Nothing and Cancelled is False.
				RaiseEvent SaveIdentificationTypeCompleted(Me, New SaveIdentificationTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
		 System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetIdentificationType"& _ 
		"", RequestElementName:="GetIdentificationTypeRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function GetIdentificationType(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("IdentificationType")> IdentificationType
			' Unlike GetPlugin, this returns the same IdentificationType class that
			' SaveIdentificationType sends, so a fetched object can be changed and passed straight
			' back to SaveIdentificationType.
			Dim results() As Object = Me.Invoke("GetIdentificationType", New Object() {Id})
			' The IdentificationType element at index 0 is returned by reference; Nothing comes
			' back as Nothing.
			Return CType(results(0),IdentificationType)
		End Function
		
		'''<remarks/>
		Public Overloads Sub GetIdentificationTypeAsync(ByVal Id As String)
			' Convenience overload without user state.
			Me.GetIdentificationTypeAsync(Id, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub GetIdentificationTypeAsync(ByVal Id As String, ByVal userState As Object)
			' Lazy creation of the shared GetIdentificationType callback.
			If (Me.GetIdentificationTypeOperationCompleted Is Nothing) Then
				Me.GetIdentificationTypeOperationCompleted = AddressOf Me.OnGetIdentificationTypeOperationCompleted
			End If
			' The request is queued and this method returns; the result arrives through
			' GetIdentificationTypeCompleted.
			Me.InvokeAsync("GetIdentificationType", New Object() {Id}, Me.GetIdentificationTypeOperationCompleted, userState)
		End Sub
		
		''' <summary>
		''' Delivers the asynchronous GetIdentificationType outcome.
		''' </summary>
		Private Sub OnGetIdentificationTypeOperationCompleted(ByVal arg As Object)
			If (Not (Me.GetIdentificationTypeCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				' The handler gets the IdentificationType at index 0 of Results, or an Error
				' instead.
				RaiseEvent GetIdentificationTypeCompleted(Me, New GetIdentificationTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
		 System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetIdentificationType"& _ 
		"s", RequestElementName:="GetIdentificationTypesRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function GetIdentificationTypes(ByVal SearchCriteria As IdentificationTypeSearchCriteria) As <System.Xml.Serialization.XmlElementAttribute("IdentificationTypes")> IdentificationType()
			' Searches by IdentificationTypeSearchCriteria; each IdentificationTypes element in
			' the reply becomes one array item.
			Dim results() As Object = Me.Invoke("GetIdentificationTypes", New Object() {SearchCriteria})
			' Reference cast of the deserialized array; a Nothing slot stays Nothing.
			Return CType(results(0),IdentificationType())
		End Function
		
		'''<remarks/>
		Public Overloads Sub GetIdentificationTypesAsync(ByVal SearchCriteria As IdentificationTypeSearchCriteria)
			' Passes Nothing as user state.
			Me.GetIdentificationTypesAsync(SearchCriteria, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub GetIdentificationTypesAsync(ByVal SearchCriteria As IdentificationTypeSearchCriteria, ByVal userState As Object)
			' The callback is created on the first async search and reused afterwards.
			If (Me.GetIdentificationTypesOperationCompleted Is Nothing) Then
				Me.GetIdentificationTypesOperationCompleted = AddressOf Me.OnGetIdentificationTypesOperationCompleted
			End If
			' Returns immediately; the results arrive in GetIdentificationTypesCompleted.
			Me.InvokeAsync("GetIdentificationTypes", New Object() {SearchCriteria}, Me.GetIdentificationTypesOperationCompleted, userState)
		End Sub
		
		''' <summary>
		''' Completion callback for the asynchronous identification type search.
		''' </summary>
		Private Sub OnGetIdentificationTypesOperationCompleted(ByVal arg As Object)
			If (Not (Me.GetIdentificationTypesCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				' The array from the reply stays at index 0 of Results for the handler.
				RaiseEvent GetIdentificationTypesCompleted(Me, New GetIdentificationTypesCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
		 System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/DeleteIdentificationTy"& _ 
		"pe", RequestElementName:="DeleteIdentificationTypeRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function DeleteIdentificationType(ByVal Id As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
			' Sends Id inside DeleteIdentificationTypeRequest and waits for the Boolean Result.
			Dim results() As Object = Me.Invoke("DeleteIdentificationType", New Object() {Id})
			' As with DeletePlugin, a Nothing slot reads as False.
			Return CType(results(0),Boolean)
		End Function
		
		'''<remarks/>
		Public Overloads Sub DeleteIdentificationTypeAsync(ByVal Id As String)
			' Delegates with a Nothing user state.
			Me.DeleteIdentificationTypeAsync(Id, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub DeleteIdentificationTypeAsync(ByVal Id As String, ByVal userState As Object)
			' Cached delegate, created on first use.
			If (Me.DeleteIdentificationTypeOperationCompleted Is Nothing) Then
				Me.DeleteIdentificationTypeOperationCompleted = AddressOf Me.OnDeleteIdentificationTypeOperationCompleted
			End If
			' Non-blocking delete; success or failure is reported by
			' DeleteIdentificationTypeCompleted.
			Me.InvokeAsync("DeleteIdentificationType", New Object() {Id}, Me.DeleteIdentificationTypeOperationCompleted, userState)
		End Sub
		
		''' <summary>
		''' Raises DeleteIdentificationTypeCompleted when a subscriber exists.
		''' </summary>
		Private Sub OnDeleteIdentificationTypeOperationCompleted(ByVal arg As Object)
			If (Not (Me.DeleteIdentificationTypeCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				' The Boolean outcome is boxed at index 0 of Results.
				RaiseEvent DeleteIdentificationTypeCompleted(Me, New DeleteIdentificationTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
		 System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedContractorsO"& _ 
		"fIdentificationType", RequestElementName:="SetAssignedContractorsOfIdentificationTypeRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function SetAssignedContractorsOfIdentificationType(ByVal IdentificationTypeId As String, <System.Xml.Serialization.XmlElementAttribute("ContractorId")> ByVal ContractorId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
			' Both values are packed in signature order: IdentificationTypeId first, then the
			' ContractorId array. With XmlElement("ContractorId"), the ids {"a","b"} are sent as
			' two sibling ContractorId elements after the IdentificationTypeId element.
			Dim results() As Object = Me.Invoke("SetAssignedContractorsOfIdentificationType", New Object() {IdentificationTypeId, ContractorId})
			' The Boolean Result element is at index 0; Nothing would convert to False.
			Return CType(results(0),Boolean)
		End Function
		
		'''<remarks/>
		Public Overloads Sub SetAssignedContractorsOfIdentificationTypeAsync(ByVal IdentificationTypeId As String, ByVal ContractorId() As String)
			' Passes both arguments through, with Nothing as user state.
			Me.SetAssignedContractorsOfIdentificationTypeAsync(IdentificationTypeId, ContractorId, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub SetAssignedContractorsOfIdentificationTypeAsync(ByVal IdentificationTypeId As String, ByVal ContractorId() As String, ByVal userState As Object)
			' The shared callback for this operation is created only on the first async call.
			If (Me.SetAssignedContractorsOfIdentificationTypeOperationCompleted Is Nothing) Then
				Me.SetAssignedContractorsOfIdentificationTypeOperationCompleted = AddressOf Me.OnSetAssignedContractorsOfIdentificationTypeOperationCompleted
			End If
			' The base class binds array positions to parameters, so the id must stay before the
			' contractor array; swapping them breaks the request.
			Me.InvokeAsync("SetAssignedContractorsOfIdentificationType", New Object() {IdentificationTypeId, ContractorId}, Me.SetAssignedContractorsOfIdentificationTypeOperationCompleted, userState)
		End Sub
		
		''' <summary>
		''' Completion callback for SetAssignedContractorsOfIdentificationTypeAsync.
		''' </summary>
		Private Sub OnSetAssignedContractorsOfIdentificationTypeOperationCompleted(ByVal arg As Object)
			If (Not (Me.SetAssignedContractorsOfIdentificationTypeCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				' Hands the Boolean outcome, error, cancel flag and user state to the event
				' handlers.
				RaiseEvent SetAssignedContractorsOfIdentificationTypeCompleted(Me, New SetAssignedContractorsOfIdentificationTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
		 System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedContractors"& _ 
		"OfIdentificationType", RequestElementName:="GetAssignedContractorsOfIdentificationTypeRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function GetAssignedContractorsOfIdentificationType(ByVal IdentificationTypeId As String) As <System.Xml.Serialization.XmlElementAttribute("Contractors")> Contractor()
			' The reply's Contractors elements are collected into a Contractor array for the given
			' identification type id.
			Dim results() As Object = Me.Invoke("GetAssignedContractorsOfIdentificationType", New Object() {IdentificationTypeId})
			' Reference cast; Nothing passes through unchanged.
			Return CType(results(0),Contractor())
		End Function
		
		'''<remarks/>
		Public Overloads Sub GetAssignedContractorsOfIdentificationTypeAsync(ByVal IdentificationTypeId As String)
			' Convenience overload without user state.
			Me.GetAssignedContractorsOfIdentificationTypeAsync(IdentificationTypeId, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub GetAssignedContractorsOfIdentificationTypeAsync(ByVal IdentificationTypeId As String, ByVal userState As Object)
			' Builds the callback delegate on the first async call.
			If (Me.GetAssignedContractorsOfIdentificationTypeOperationCompleted Is Nothing) Then
				Me.GetAssignedContractorsOfIdentificationTypeOperationCompleted = AddressOf Me.OnGetAssignedContractorsOfIdentificationTypeOperationCompleted
			End If
			' Returns at once; the contractor list arrives through
			' GetAssignedContractorsOfIdentificationTypeCompleted.
			Me.InvokeAsync("GetAssignedContractorsOfIdentificationType", New Object() {IdentificationTypeId}, Me.GetAssignedContractorsOfIdentificationTypeOperationCompleted, userState)
		End Sub
		
		''' <summary>
		''' Forwards the async contractor lookup result to subscribers.
		''' </summary>
		Private Sub OnGetAssignedContractorsOfIdentificationTypeOperationCompleted(ByVal arg As Object)
			If (Not (Me.GetAssignedContractorsOfIdentificationTypeCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				' The Contractor array sits at index 0 of Results unless Error or Cancelled is
				' set.
				RaiseEvent GetAssignedContractorsOfIdentificationTypeCompleted(Me, New GetAssignedContractorsOfIdentificationTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
		'''<remarks/>
		<System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
		 System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedIdentificati"& _ 
		"onIssuersOfIdentificationType", RequestElementName:="SetAssignedIdentificationIssuersOfIdentificationTypeRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
		Public Function SetAssignedIdentificationIssuersOfIdentificationType(ByVal IdentificationTypeId As String, <System.Xml.Serialization.XmlElementAttribute("IdentificationIssuerId")> ByVal IdentificationIssuerId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
			' Same shape as the contractor assignment: IdentificationTypeId followed by the
			' IdentificationIssuerId array, with each id written as its own IdentificationIssuerId
			' element. An empty array, or Nothing, writes no IdentificationIssuerId elements at
			' all.
			Dim results() As Object = Me.Invoke("SetAssignedIdentificationIssuersOfIdentificationType", New Object() {IdentificationTypeId, IdentificationIssuerId})
			' The Boolean Result is read from index 0; Nothing would convert to False.
			Return CType(results(0),Boolean)
		End Function
		
		'''<remarks/>
		Public Overloads Sub SetAssignedIdentificationIssuersOfIdentificationTypeAsync(ByVal IdentificationTypeId As String, ByVal IdentificationIssuerId() As String)
			' Passes both arguments on, with Nothing as user state.
			Me.SetAssignedIdentificationIssuersOfIdentificationTypeAsync(IdentificationTypeId, IdentificationIssuerId, Nothing)
		End Sub
		
		'''<remarks/>
		Public Overloads Sub SetAssignedIdentificationIssuersOfIdentificationTypeAsync(ByVal IdentificationTypeId As String, ByVal IdentificationIssuerId() As String, ByVal userState As Object)
			' Callback delegate, created once per proxy instance.
			If (Me.SetAssignedIdentificationIssuersOfIdentificationTypeOperationCompleted Is Nothing) Then
				Me.SetAssignedIdentificationIssuersOfIdentificationTypeOperationCompleted = AddressOf Me.OnSetAssignedIdentificationIssuersOfIdentificationTypeOperationCompleted
			End If
			' Argument order must match the blocking method's signature: the identification type
			' id first, then the issuer ids.
			Me.InvokeAsync("SetAssignedIdentificationIssuersOfIdentificationType", New Object() {IdentificationTypeId, IdentificationIssuerId}, Me.SetAssignedIdentificationIssuersOfIdentificationTypeOperationCompleted, userState)
		End Sub
		
		''' <summary>
		''' Completion callback for the async issuer assignment.
		''' </summary>
		Private Sub OnSetAssignedIdentificationIssuersOfIdentificationTypeOperationCompleted(ByVal arg As Object)
			If (Not (Me.SetAssignedIdentificationIssuersOfIdentificationTypeCompletedEvent) Is Nothing) Then
				Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
				' Wraps the completion values for
				' SetAssignedIdentificationIssuersOfIdentificationTypeCompleted handlers.
				RaiseEvent SetAssignedIdentificationIssuersOfIdentificationTypeCompleted(Me, New SetAssignedIdentificationIssuersOfIdentificationTypeCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
			End If
		End Sub
		
	End Class
	
End Namespace
