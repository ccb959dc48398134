' Client-side SOAP calls that assign plugins to contractors and destinations, read those
' assignments back, start catalog, contractor and system timers, and query those timers, plus the
' completion path for the sales-channel contractors request. Each operation has the same shape. A
' blocking function hands its arguments to the base class Invoke and casts the first returned
' value. A pair of Async overloads funnels into one that creates a completion delegate once,
' caches it in a field and passes it to InvokeAsync. When the call ends, a private handler turns
' the base class's InvokeCompletedEventArgs into typed event args and raises the matching
' Completed event. Every call carries the AuthenticationHeaderValue member as a SOAP header, so it
' must be set on the instance before any operation runs.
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
        ''' Completion callback for the sales-channel contractors request. The base class passes it
        ''' an InvokeCompletedEventArgs boxed as Object, because the delegate type it accepts is
        ''' SendOrPostCallback.
        ''' </summary>
        Private Sub OnGetSalesChannelContractorsDataOperationCompleted(ByVal arg As Object)
            ' VB gives each event a hidden backing delegate field named after the event with Event
            ' appended. It is Nothing while no handler is attached, so with no subscribers the
            ' outcome of the call, including any error, is dropped without notice.
            If (Not (Me.GetSalesChannelContractorsDataCompletedEvent) Is Nothing) Then
                ' The narrowing cast is needed because the callback receives Object. Any other
                ' argument type would throw InvalidCastException here rather than reaching
                ' subscribers.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are copied across as-is. The raw Results
                ' array is handed over uncast, so reading the typed value is left to the event
                ' args class.
                RaiseEvent GetSalesChannelContractorsDataCompleted(Me, New GetSalesChannelContractorsDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedPluginsOfC"& _ 
            "ontractor", RequestElementName:="SetAssignedPluginsOfContractorRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetAssignedPluginsOfContractor(ByVal ContractorId As String, <System.Xml.Serialization.XmlElementAttribute("PluginId")> ByVal PluginId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' Invoke finds this method by the exact name string to read its SOAP attributes, so
            ' the string must stay in step with the method name. It serializes the arguments in
            ' array order as children of the request wrapper element, sends the header, posts over
            ' HTTP and blocks until the response is parsed. A SOAP fault arrives as SoapException
            ' and a transport failure as WebException, both thrown straight to the caller.
            Dim results() As Object = Me.Invoke("SetAssignedPluginsOfContractor", New Object() {ContractorId, PluginId})
            ' With wrapped parameter style the Result element is the only output, so it sits at
            ' index zero. With Option Strict Off, CType of a Nothing entry to Boolean yields
            ' False, which looks the same as a refusal from the service.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetAssignedPluginsOfContractorAsync(ByVal ContractorId As String, ByVal PluginId() As String)
            ' Convenience overload that passes Nothing as userState. The completion then carries
            ' no token for telling it apart from other calls of the same operation.
            Me.SetAssignedPluginsOfContractorAsync(ContractorId, PluginId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetAssignedPluginsOfContractorAsync(ByVal ContractorId As String, ByVal PluginId() As String, ByVal userState As Object)
            ' The callback delegate is created on the first asynchronous call and kept in the
            ' field, so later calls reuse the same delegate instead of allocating one per request.
            If (Me.SetAssignedPluginsOfContractorOperationCompleted Is Nothing) Then
                Me.SetAssignedPluginsOfContractorOperationCompleted = AddressOf Me.OnSetAssignedPluginsOfContractorOperationCompleted
            End If
            ' InvokeAsync returns at once while the request runs in the background. The callback
            ' is posted through the synchronization context captured at this call, so a call
            ' started on a UI thread raises its Completed event on that thread. The arguments go
            ' in the same order as in the blocking version.
            Me.InvokeAsync("SetAssignedPluginsOfContractor", New Object() {ContractorId, PluginId}, Me.SetAssignedPluginsOfContractorOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Runs after the contractor plugin assignment completes, whether it succeeded, failed or
        ''' was cancelled. All three outcomes reach subscribers through the same event.
        ''' </summary>
        Private Sub OnSetAssignedPluginsOfContractorOperationCompleted(ByVal arg As Object)
            ' When no handler is attached, a failed assignment raises nothing, so a caller that
            ' needs to know whether plugins were set must subscribe before starting the call.
            If (Not (Me.SetAssignedPluginsOfContractorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error and Cancelled are forwarded rather than thrown here, so any exception from
                ' the asynchronous request surfaces only when a subscriber inspects the event
                ' args.
                RaiseEvent SetAssignedPluginsOfContractorCompleted(Me, New SetAssignedPluginsOfContractorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedPluginsOfC"& _ 
            "ontractor", RequestElementName:="GetAssignedPluginsOfContractorRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedPluginsOfContractor(ByVal ContractorId As String) As <System.Xml.Serialization.XmlElementAttribute("Plugins")> PluginInfo()
            ' The response may hold several Plugins elements side by side under the response
            ' wrapper. The serializer gathers them into one PluginInfo array, which ends up as the
            ' first entry of results.
            Dim results() As Object = Me.Invoke("GetAssignedPluginsOfContractor", New Object() {ContractorId})
            ' Converting to an array type is a reference conversion, so a Nothing entry stays
            ' Nothing. Callers should test for it before reading Length or indexing.
            Return CType(results(0),PluginInfo())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAssignedPluginsOfContractorAsync(ByVal ContractorId As String)
            ' Forwards with a Nothing token. Concurrent lookups for different contractors started
            ' this way can only be told apart by the data in their results.
            Me.GetAssignedPluginsOfContractorAsync(ContractorId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAssignedPluginsOfContractorAsync(ByVal ContractorId As String, ByVal userState As Object)
            ' Same once-only delegate caching as the other operations; each operation keeps its
            ' own field, so callbacks never cross between operations.
            If (Me.GetAssignedPluginsOfContractorOperationCompleted Is Nothing) Then
                Me.GetAssignedPluginsOfContractorOperationCompleted = AddressOf Me.OnGetAssignedPluginsOfContractorOperationCompleted
            End If
            ' The contractor id is the only argument and becomes the sole child of the request
            ' wrapper.
            Me.InvokeAsync("GetAssignedPluginsOfContractor", New Object() {ContractorId}, Me.GetAssignedPluginsOfContractorOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Delivers the contractor plugin lookup result to subscribers. The PluginInfo array is
        ''' still inside the raw Results array at this point.
        ''' </summary>
        Private Sub OnGetAssignedPluginsOfContractorOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAssignedPluginsOfContractorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' UserState is the token given to the Async overload, letting one handler serve
                ' several lookups started at the same time.
                RaiseEvent GetAssignedPluginsOfContractorCompleted(Me, New GetAssignedPluginsOfContractorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/SetAssignedPluginsOfD"& _ 
            "estination", RequestElementName:="SetAssignedPluginsOfDestinationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetAssignedPluginsOfDestination(ByVal DestinationId As String, <System.Xml.Serialization.XmlElementAttribute("PluginId")> ByVal PluginId() As String) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' PluginId carries XmlElement, so each string becomes its own PluginId element
            ' directly inside the request wrapper, with no enclosing array element. For example
            ' {"p1","p2"} yields two sibling PluginId elements after DestinationId, and an empty
            ' array yields none.
            Dim results() As Object = Me.Invoke("SetAssignedPluginsOfDestination", New Object() {DestinationId, PluginId})
            ' As with the contractor variant, Nothing at index zero converts to False under Option
            ' Strict Off.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub SetAssignedPluginsOfDestinationAsync(ByVal DestinationId As String, ByVal PluginId() As String)
            ' Nothing is passed as the token, so completions of this overload cannot be matched to
            ' their requests by userState.
            Me.SetAssignedPluginsOfDestinationAsync(DestinationId, PluginId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetAssignedPluginsOfDestinationAsync(ByVal DestinationId As String, ByVal PluginId() As String, ByVal userState As Object)
            ' The cached delegate points at this instance's handler, so events are raised on the
            ' same proxy object that started the call.
            If (Me.SetAssignedPluginsOfDestinationOperationCompleted Is Nothing) Then
                Me.SetAssignedPluginsOfDestinationOperationCompleted = AddressOf Me.OnSetAssignedPluginsOfDestinationOperationCompleted
            End If
            ' The PluginId array object is placed into the argument array as-is and is serialized
            ' when the background request is built.
            Me.InvokeAsync("SetAssignedPluginsOfDestination", New Object() {DestinationId, PluginId}, Me.SetAssignedPluginsOfDestinationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion handler for destination plugin assignment; it follows the same shape as the
        ''' contractor handler but raises its own event.
        ''' </summary>
        Private Sub OnSetAssignedPluginsOfDestinationOperationCompleted(ByVal arg As Object)
            If (Not (Me.SetAssignedPluginsOfDestinationCompletedEvent) Is Nothing) Then
                ' The cast relies on the base class always passing InvokeCompletedEventArgs to
                ' callbacks registered through InvokeAsync.
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The Boolean outcome is not unwrapped here; subscribers read it from the typed
                ' args together with Error and Cancelled.
                RaiseEvent SetAssignedPluginsOfDestinationCompleted(Me, New SetAssignedPluginsOfDestinationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetAssignedPluginsOfD"& _ 
            "estination", RequestElementName:="GetAssignedPluginsOfDestinationRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssignedPluginsOfDestination(ByVal DestinationId As String) As <System.Xml.Serialization.XmlElementAttribute("Plugins")> PluginInfo()
            ' A single destination id is sent; the reply's repeated Plugins elements are collected
            ' into one array by the serializer.
            Dim results() As Object = Me.Invoke("GetAssignedPluginsOfDestination", New Object() {DestinationId})
            ' A Nothing entry passes through the cast unchanged, so the result may be Nothing
            ' rather than an empty array.
            Return CType(results(0),PluginInfo())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetAssignedPluginsOfDestinationAsync(ByVal DestinationId As String)
            ' Shortcut without a token, for callers that start one lookup at a time.
            Me.GetAssignedPluginsOfDestinationAsync(DestinationId, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAssignedPluginsOfDestinationAsync(ByVal DestinationId As String, ByVal userState As Object)
            ' First use creates the callback; every later call on this proxy reuses it.
            If (Me.GetAssignedPluginsOfDestinationOperationCompleted Is Nothing) Then
                Me.GetAssignedPluginsOfDestinationOperationCompleted = AddressOf Me.OnGetAssignedPluginsOfDestinationOperationCompleted
            End If
            ' Runs the destination plugin lookup in the background with the same argument layout
            ' as the blocking call.
            Me.InvokeAsync("GetAssignedPluginsOfDestination", New Object() {DestinationId}, Me.GetAssignedPluginsOfDestinationOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Hands the destination plugin lookup outcome to subscribers.
        ''' </summary>
        Private Sub OnGetAssignedPluginsOfDestinationOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetAssignedPluginsOfDestinationCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Results, Error, Cancelled and UserState pass through in the order the typed args
                ' constructor takes them.
                RaiseEvent GetAssignedPluginsOfDestinationCompleted(Me, New GetAssignedPluginsOfDestinationCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/StartCatalogTimer", RequestElementName:="StartCatalogTimerRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StartCatalogTimer(ByVal CatalogId As String, ByVal TimerType As CatalogTimerTypeEnum) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' The enum argument is written as its XML enumeration text, not as its numeric value,
            ' so the enum members must match the names the service schema expects. Only the
            ' service's Boolean reply is returned; nothing is checked locally.
            Dim results() As Object = Me.Invoke("StartCatalogTimer", New Object() {CatalogId, TimerType})
            ' Index zero holds the single Result element; a missing value converts to False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub StartCatalogTimerAsync(ByVal CatalogId As String, ByVal TimerType As CatalogTimerTypeEnum)
            ' Token-free overload for starting one catalog timer.
            Me.StartCatalogTimerAsync(CatalogId, TimerType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub StartCatalogTimerAsync(ByVal CatalogId As String, ByVal TimerType As CatalogTimerTypeEnum, ByVal userState As Object)
            ' Delegate caching keeps one callback per operation for the lifetime of the proxy.
            If (Me.StartCatalogTimerOperationCompleted Is Nothing) Then
                Me.StartCatalogTimerOperationCompleted = AddressOf Me.OnStartCatalogTimerOperationCompleted
            End If
            ' The enum is boxed into the Object array and serialized when the background request
            ' is built.
            Me.InvokeAsync("StartCatalogTimer", New Object() {CatalogId, TimerType}, Me.StartCatalogTimerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Raises the catalog timer start event once the background call finishes.
        ''' </summary>
        Private Sub OnStartCatalogTimerOperationCompleted(ByVal arg As Object)
            If (Not (Me.StartCatalogTimerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The typed args carry the Boolean start result inside the raw Results array.
                RaiseEvent StartCatalogTimerCompleted(Me, New StartCatalogTimerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/StartContractorTimer", RequestElementName:="StartContractorTimerRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StartContractorTimer(ByVal ContractorId As String, ByVal TimerType As ContractorTimerTypeEnum) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' Same shape as the catalog timer start, with a contractor id and the contractor timer
            ' enum as the two wrapper children.
            Dim results() As Object = Me.Invoke("StartContractorTimer", New Object() {ContractorId, TimerType})
            ' A Nothing result converts to False under Option Strict Off.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub StartContractorTimerAsync(ByVal ContractorId As String, ByVal TimerType As ContractorTimerTypeEnum)
            ' Starts the contractor timer without a completion token.
            Me.StartContractorTimerAsync(ContractorId, TimerType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub StartContractorTimerAsync(ByVal ContractorId As String, ByVal TimerType As ContractorTimerTypeEnum, ByVal userState As Object)
            ' Caches the contractor timer callback on first use.
            If (Me.StartContractorTimerOperationCompleted Is Nothing) Then
                Me.StartContractorTimerOperationCompleted = AddressOf Me.OnStartContractorTimerOperationCompleted
            End If
            ' The two arguments keep the order of the method's parameters, which the serializer
            ' relies on to map them to wrapper children.
            Me.InvokeAsync("StartContractorTimer", New Object() {ContractorId, TimerType}, Me.StartContractorTimerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for starting a contractor timer.
        ''' </summary>
        Private Sub OnStartContractorTimerOperationCompleted(ByVal arg As Object)
            If (Not (Me.StartContractorTimerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no subscriber, a failed start raises nothing, because of the Nothing check
                ' above.
                RaiseEvent StartContractorTimerCompleted(Me, New StartContractorTimerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/StartSystemTimer", RequestElementName:="StartSystemTimerRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StartSystemTimer(ByVal SystemTimer As SystemTimer) As <System.Xml.Serialization.XmlElementAttribute("Result")> Boolean
            ' The whole SystemTimer object goes as the one argument; the serializer writes its
            ' public fields and properties as a nested element, so whatever the caller set on it
            ' is what the service receives.
            Dim results() As Object = Me.Invoke("StartSystemTimer", New Object() {SystemTimer})
            ' The service's Boolean reply is returned without local interpretation.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Overloads Sub StartSystemTimerAsync(ByVal SystemTimer As SystemTimer)
            ' Token-free overload for starting a system timer.
            Me.StartSystemTimerAsync(SystemTimer, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub StartSystemTimerAsync(ByVal SystemTimer As SystemTimer, ByVal userState As Object)
            ' Lazy creation of the system timer start callback.
            If (Me.StartSystemTimerOperationCompleted Is Nothing) Then
                Me.StartSystemTimerOperationCompleted = AddressOf Me.OnStartSystemTimerOperationCompleted
            End If
            ' The SystemTimer instance is only serialized when the background request is built, so
            ' changing it before the call completes can change what is sent.
            Me.InvokeAsync("StartSystemTimer", New Object() {SystemTimer}, Me.StartSystemTimerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Forwards the system timer start outcome to subscribers.
        ''' </summary>
        Private Sub OnStartSystemTimerOperationCompleted(ByVal arg As Object)
            If (Not (Me.StartSystemTimerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Error is set when the request failed; Cancelled is set when CancelAsync stopped
                ' it using the same token.
                RaiseEvent StartSystemTimerCompleted(Me, New StartSystemTimerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetContractorTimers", RequestElementName:="GetContractorTimersRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContractorTimers(ByVal ContractorId As String, ByVal TimerType As ContractorTimerTypeEnum, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal TimerTypeSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("Timers")> ContractorTimer()
            ' TimerTypeSpecified is marked XmlIgnore and is never sent itself. Instead it decides
            ' whether TimerType is written at all. For example, calling with ("c1", any value,
            ' False) sends only ContractorId, so the enum value is ignored; with True, TimerType
            ' is written as its enumeration text.
            Dim results() As Object = Me.Invoke("GetContractorTimers", New Object() {ContractorId, TimerType, TimerTypeSpecified})
            ' The reply's repeated Timers elements form the ContractorTimer array; a Nothing entry
            ' stays Nothing after the cast.
            Return CType(results(0),ContractorTimer())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContractorTimersAsync(ByVal ContractorId As String, ByVal TimerType As ContractorTimerTypeEnum, ByVal TimerTypeSpecified As Boolean)
            ' Keeps the Specified flag so the asynchronous call can omit TimerType just as the
            ' blocking one does.
            Me.GetContractorTimersAsync(ContractorId, TimerType, TimerTypeSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContractorTimersAsync(ByVal ContractorId As String, ByVal TimerType As ContractorTimerTypeEnum, ByVal TimerTypeSpecified As Boolean, ByVal userState As Object)
            ' Caches the contractor timer list callback.
            If (Me.GetContractorTimersOperationCompleted Is Nothing) Then
                Me.GetContractorTimersOperationCompleted = AddressOf Me.OnGetContractorTimersOperationCompleted
            End If
            ' All three values are placed in the argument array, including the flag, because the
            ' serializer pairs it with TimerType by name.
            Me.InvokeAsync("GetContractorTimers", New Object() {ContractorId, TimerType, TimerTypeSpecified}, Me.GetContractorTimersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for the contractor timer list.
        ''' </summary>
        Private Sub OnGetContractorTimersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContractorTimersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The ContractorTimer array stays inside Results until a subscriber reads it
                ' through the typed args.
                RaiseEvent GetContractorTimersCompleted(Me, New GetContractorTimersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetContractorTimer", RequestElementName:="GetContractorTimerRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetContractorTimer(ByVal ContractorId As String, ByVal TimerType As ContractorTimerTypeEnum) As <System.Xml.Serialization.XmlElementAttribute("Timer")> ContractorTimer
            ' Unlike the list query, TimerType has no Specified companion here, so it is always
            ' sent. The single Timer element of the reply is returned.
            Dim results() As Object = Me.Invoke("GetContractorTimer", New Object() {ContractorId, TimerType})
            ' The reference cast lets a missing Timer come back as Nothing.
            Return CType(results(0),ContractorTimer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetContractorTimerAsync(ByVal ContractorId As String, ByVal TimerType As ContractorTimerTypeEnum)
            ' Single-timer lookup with no completion token.
            Me.GetContractorTimerAsync(ContractorId, TimerType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetContractorTimerAsync(ByVal ContractorId As String, ByVal TimerType As ContractorTimerTypeEnum, ByVal userState As Object)
            ' Caches the single contractor timer callback.
            If (Me.GetContractorTimerOperationCompleted Is Nothing) Then
                Me.GetContractorTimerOperationCompleted = AddressOf Me.OnGetContractorTimerOperationCompleted
            End If
            ' The argument layout matches the blocking GetContractorTimer call.
            Me.InvokeAsync("GetContractorTimer", New Object() {ContractorId, TimerType}, Me.GetContractorTimerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for the single contractor timer lookup.
        ''' </summary>
        Private Sub OnGetContractorTimerOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetContractorTimerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes the outcome through unchanged; the ContractorTimer is read later from the
                ' typed args.
                RaiseEvent GetContractorTimerCompleted(Me, New GetContractorTimerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetCatalogTimers", RequestElementName:="GetCatalogTimersRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCatalogTimers(ByVal CatalogId As String, ByVal TimerType As CatalogTimerTypeEnum, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal TimerTypeSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("Timers")> CatalogTimer()
            ' Same optional-filter rule as the contractor list: False for TimerTypeSpecified
            ' leaves TimerType out of the request, and True writes it.
            Dim results() As Object = Me.Invoke("GetCatalogTimers", New Object() {CatalogId, TimerType, TimerTypeSpecified})
            ' The Timers elements become a CatalogTimer array; Nothing is passed through as
            ' Nothing.
            Return CType(results(0),CatalogTimer())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCatalogTimersAsync(ByVal CatalogId As String, ByVal TimerType As CatalogTimerTypeEnum, ByVal TimerTypeSpecified As Boolean)
            ' Forwards the flag so TimerType can still be omitted asynchronously.
            Me.GetCatalogTimersAsync(CatalogId, TimerType, TimerTypeSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCatalogTimersAsync(ByVal CatalogId As String, ByVal TimerType As CatalogTimerTypeEnum, ByVal TimerTypeSpecified As Boolean, ByVal userState As Object)
            ' Caches the catalog timer list callback.
            If (Me.GetCatalogTimersOperationCompleted Is Nothing) Then
                Me.GetCatalogTimersOperationCompleted = AddressOf Me.OnGetCatalogTimersOperationCompleted
            End If
            ' The flag travels in the argument array alongside TimerType, which it governs.
            Me.InvokeAsync("GetCatalogTimers", New Object() {CatalogId, TimerType, TimerTypeSpecified}, Me.GetCatalogTimersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for the catalog timer list.
        ''' </summary>
        Private Sub OnGetCatalogTimersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCatalogTimersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' With no handler attached, errors from this query are discarded.
                RaiseEvent GetCatalogTimersCompleted(Me, New GetCatalogTimersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetCatalogTimer", RequestElementName:="GetCatalogTimerRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCatalogTimer(ByVal CatalogId As String, ByVal TimerType As CatalogTimerTypeEnum) As <System.Xml.Serialization.XmlElementAttribute("Timer")> CatalogTimer
            ' A required TimerType selects the catalog timer; the single Timer element of the
            ' reply is returned.
            Dim results() As Object = Me.Invoke("GetCatalogTimer", New Object() {CatalogId, TimerType})
            ' A missing Timer element results in Nothing rather than an exception.
            Return CType(results(0),CatalogTimer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetCatalogTimerAsync(ByVal CatalogId As String, ByVal TimerType As CatalogTimerTypeEnum)
            ' Single catalog timer lookup without a token.
            Me.GetCatalogTimerAsync(CatalogId, TimerType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCatalogTimerAsync(ByVal CatalogId As String, ByVal TimerType As CatalogTimerTypeEnum, ByVal userState As Object)
            ' Caches the single catalog timer callback.
            If (Me.GetCatalogTimerOperationCompleted Is Nothing) Then
                Me.GetCatalogTimerOperationCompleted = AddressOf Me.OnGetCatalogTimerOperationCompleted
            End If
            ' The arguments are in the same order as the blocking call.
            Me.InvokeAsync("GetCatalogTimer", New Object() {CatalogId, TimerType}, Me.GetCatalogTimerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for the single catalog timer lookup.
        ''' </summary>
        Private Sub OnGetCatalogTimerOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetCatalogTimerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Raises the event with the raw results, error, cancellation flag and caller
                ' token.
                RaiseEvent GetCatalogTimerCompleted(Me, New GetCatalogTimerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetSystemTimers", RequestElementName:="GetSystemTimersRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSystemTimers(ByVal TimerType As SystemTimerTypeEnum, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal TimerTypeSpecified As Boolean) As <System.Xml.Serialization.XmlElementAttribute("Timers")> SystemTimer()
            ' No owner id is sent for system timers; the only input is the optional type filter,
            ' omitted from the request when TimerTypeSpecified is False.
            Dim results() As Object = Me.Invoke("GetSystemTimers", New Object() {TimerType, TimerTypeSpecified})
            ' The Timers elements form a SystemTimer array; the same SystemTimer type is the
            ' argument of StartSystemTimer.
            Return CType(results(0),SystemTimer())
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSystemTimersAsync(ByVal TimerType As SystemTimerTypeEnum, ByVal TimerTypeSpecified As Boolean)
            ' Keeps the Specified flag for the asynchronous call.
            Me.GetSystemTimersAsync(TimerType, TimerTypeSpecified, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSystemTimersAsync(ByVal TimerType As SystemTimerTypeEnum, ByVal TimerTypeSpecified As Boolean, ByVal userState As Object)
            ' Caches the system timer list callback.
            If (Me.GetSystemTimersOperationCompleted Is Nothing) Then
                Me.GetSystemTimersOperationCompleted = AddressOf Me.OnGetSystemTimersOperationCompleted
            End If
            ' The filter and its flag are the only two arguments sent.
            Me.InvokeAsync("GetSystemTimers", New Object() {TimerType, TimerTypeSpecified}, Me.GetSystemTimersOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for the system timer list.
        ''' </summary>
        Private Sub OnGetSystemTimersOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSystemTimersCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' The SystemTimer array stays in Results for subscribers to read.
                RaiseEvent GetSystemTimersCompleted(Me, New GetSystemTimersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
         System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/dta/management/v10/configurationmsg/GetSystemTimer", RequestElementName:="GetSystemTimerRequest", RequestNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", ResponseNamespace:="http://www.torvozo.com/dta/management/v10/configurationmsg", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSystemTimer(ByVal TimerType As SystemTimerTypeEnum) As <System.Xml.Serialization.XmlElementAttribute("Timer")> SystemTimer
            ' TimerType is required here and is the only request child; the reply's single Timer
            ' element is returned.
            Dim results() As Object = Me.Invoke("GetSystemTimer", New Object() {TimerType})
            ' A missing Timer element yields Nothing.
            Return CType(results(0),SystemTimer)
        End Function
        
        '''<remarks/>
        Public Overloads Sub GetSystemTimerAsync(ByVal TimerType As SystemTimerTypeEnum)
            ' Single system timer lookup without a token.
            Me.GetSystemTimerAsync(TimerType, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSystemTimerAsync(ByVal TimerType As SystemTimerTypeEnum, ByVal userState As Object)
            ' Caches the single system timer callback on first use.
            If (Me.GetSystemTimerOperationCompleted Is Nothing) Then
                Me.GetSystemTimerOperationCompleted = AddressOf Me.OnGetSystemTimerOperationCompleted
            End If
            ' Starts the background lookup; its completion runs on the context captured at this
            ' call.
            Me.InvokeAsync("GetSystemTimer", New Object() {TimerType}, Me.GetSystemTimerOperationCompleted, userState)
        End Sub
        
        ''' <summary>
        ''' Completion path for the single system timer lookup.
        ''' </summary>
        Private Sub OnGetSystemTimerOperationCompleted(ByVal arg As Object)
            If (Not (Me.GetSystemTimerCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' As in every handler here, the event is raised only when at least one subscriber
                ' is attached.
                RaiseEvent GetSystemTimerCompleted(Me, New GetSystemTimerCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
    End Class
    
End Namespace
