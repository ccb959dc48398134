' Wraps a remote SOAP contractor service in one client class, so callers make ordinary method
' calls instead of building XML by hand. Each remote operation comes in three forms. A blocking
' function passes its arguments to the base class's Invoke and casts the first result. Two Async
' overloads start the same call through InvokeAsync, and a private handler later raises the
' matching Completed event. Every operation sends the header held in AuthenticationHeaderValue, so
' set it before calling. The Url and UseDefaultCredentials properties share one flag that decides
' when default credentials are switched off as the endpoint moves away from a local host.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


''' <summary>
''' Inheriting SoapHttpClientProtocol supplies Invoke, InvokeAsync, CancelAsync, Url and the
''' credential settings that the members below build on. The attributes do three things: they tie
''' the class to the ContractorSystemService binding, make the debugger step over its members, and
''' register ErrorInformation with the XML serializer. That registration lets instances of that type
''' be written and read where a message declares a more general type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.17929"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Web.Services.WebServiceBindingAttribute(Name:="ContractorSystemService", [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractorservice"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ErrorInformation))>  _
Public Class ContractorService
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
    
    ''' <summary>
    ''' Backing store for AuthenticationHeaderValue; it starts as Nothing. Every operation's
    ''' SoapHeader attribute reads it through the property at call time, so one value set here
    ''' applies to all later calls on this instance until it is replaced.
    ''' </summary>
    Private authenticationHeaderValueField As AuthenticationHeader
    
    ''' <summary>
    ''' Completion callback for asynchronous GetProductCatalog calls. It stays Nothing until the
    ''' first Async call of that operation, which points it at the private
    ''' OnGetProductCatalogOperationCompleted handler. Later calls reuse the same delegate. Each
    ''' OperationCompleted field below follows the same pattern for its own operation.
    ''' </summary>
    Private GetProductCatalogOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetContractorDataOperationCompleted As System.Threading.SendOrPostCallback
    
    Private BookOrdersOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CancelItemsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CancelTicketItemsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private BlockIdentificationsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UnblockIdentificationsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CheckOrderConsumptionStatusOperationCompleted As System.Threading.SendOrPostCallback
    
    Private CheckOnlineStatusOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetPermissionOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetPermissionsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private BlockPermissionsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UnblockPermissionsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private UpdatePermissionsOperationCompleted As System.Threading.SendOrPostCallback
    
    Private GetVersionOperationCompleted As System.Threading.SendOrPostCallback
    
    ''' <summary>
    ''' Records whether the current UseDefaultCredentials value was chosen by a caller rather than
    ''' switched on by the constructor for a local host. Only while this is False does the Url
    ''' setter turn default credentials back off when the address moves to a non-local host.
    ''' </summary>
    Private useDefaultCredentialsSetExplicitly As Boolean
    
    ''' <summary>
    ''' Points the client at the service's fixed endpoint, then settles the credential flag from
    ''' that address.
    ''' </summary>
    Public Sub New()
        MyBase.New
        ' This assignment goes through the shadowing Url property below, not straight to the base.
        ' The setter's credential test needs the old base address to be a local host, so it
        ' changes nothing here unless the base already held one. With this address, http and no
        ' explicit port give port 80, which is below 1024, so the next check returns False and the
        ' Else branch runs.
        Me.Url = "http://www.torvozo.com/contractor/dtaservice/v9/contractorservice"
        ' Only a localhost address on port 1024 or above takes this branch; the shipped address
        ' never does.
        If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
            ' Setting the shadowing property also marks the flag True, so the following line must
            ' come after it to record that this choice came from the constructor. If the two lines
            ' were swapped, the Url setter could never turn these credentials off again.
            Me.UseDefaultCredentials = true
            Me.useDefaultCredentialsSetExplicitly = false
        Else
            ' For a non-local address, default credentials stay as the base class left them, and
            ' the flag is marked True. Because of that, later Url changes never touch the
            ' credential setting.
            Me.useDefaultCredentialsSetExplicitly = true
        End If
    End Sub
    
    ''' <summary>
    ''' The SOAP header sent with every operation. Each operation's attribute names this property by
    ''' string, so renaming it without changing those strings breaks header handling for every call.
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
    ''' Shadows the base Url so that moving the endpoint can also undo default credentials the
    ''' constructor switched on; reads pass straight through.
    ''' </summary>
    Public Shadows Property Url() As String
        Get
            Return MyBase.Url
        End Get
        Set
            ' All three tests must hold. First, the current base address is localhost on a port of
            ' 1024 or more. Second, no caller has set UseDefaultCredentials. Third, the new
            ' address is not such a local host. Example: going from localhost:8080 to a remote
            ' host on port 80 turns default credentials off. AndAlso short-circuits, so the new
            ' value is parsed only when the first two tests pass. An unparsable value that gets
            ' that far throws before the base Url changes.
            If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                        AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                        AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                ' Writes the base property directly so the explicit flag stays False. Going
                ' through the shadowing property would wrongly mark this as a caller's choice.
                MyBase.UseDefaultCredentials = false
            End If
            ' Stored after the check, because the check must read the old address from MyBase.Url
            ' before it is replaced.
            MyBase.Url = value
        End Set
    End Property
    
    ''' <summary>
    ''' Shadows the base property only to record that the credential choice is now explicit; reads
    ''' pass straight through.
    ''' </summary>
    Public Shadows Property UseDefaultCredentials() As Boolean
        Get
            Return MyBase.UseDefaultCredentials
        End Get
        Set
            MyBase.UseDefaultCredentials = value
            ' From here on the Url setter's first-and-second-test condition can never pass. A
            ' caller's choice therefore survives any later change of address.
            Me.useDefaultCredentialsSetExplicitly = true
        End Set
    End Property
    
    ''' <summary>
    ''' Raised once an asynchronous GetProductCatalog call ends. The event args carry the result,
    ''' any error, the cancelled flag and the caller's userState. Visual Basic backs this event,
    ''' like every Completed event below, with a hidden field named after the event plus Event,
    ''' which the private handler tests for Nothing before raising.
    ''' </summary>
    Public Event GetProductCatalogCompleted As GetProductCatalogCompletedEventHandler
    
    Public Event GetContractorDataCompleted As GetContractorDataCompletedEventHandler
    
    Public Event BookOrdersCompleted As BookOrdersCompletedEventHandler
    
    Public Event CancelItemsCompleted As CancelItemsCompletedEventHandler
    
    Public Event CancelTicketItemsCompleted As CancelTicketItemsCompletedEventHandler
    
    Public Event BlockIdentificationsCompleted As BlockIdentificationsCompletedEventHandler
    
    Public Event UnblockIdentificationsCompleted As UnblockIdentificationsCompletedEventHandler
    
    Public Event CheckOrderConsumptionStatusCompleted As CheckOrderConsumptionStatusCompletedEventHandler
    
    Public Event CheckOnlineStatusCompleted As CheckOnlineStatusCompletedEventHandler
    
    Public Event GetPermissionCompleted As GetPermissionCompletedEventHandler
    
    Public Event GetPermissionsCompleted As GetPermissionsCompletedEventHandler
    
    Public Event BlockPermissionsCompleted As BlockPermissionsCompletedEventHandler
    
    Public Event UnblockPermissionsCompleted As UnblockPermissionsCompletedEventHandler
    
    Public Event UpdatePermissionsCompleted As UpdatePermissionsCompletedEventHandler
    
    Public Event GetVersionCompleted As GetVersionCompletedEventHandler
    
    ''' <summary>
    ''' Blocking call with no arguments. Invoke sends an empty GetProductCatalogRequest wrapper plus
    ''' the authentication header to the current Url and waits for the reply. Invoke looks up this
    ''' method's SOAP attributes by the name string, so that string must stay equal to the method
    ''' name. A SOAP fault comes back as an exception from Invoke, not as a return value.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/GetProductCata"& _ 
        "log", RequestElementName:="GetProductCatalogRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetProductCatalog() As <System.Xml.Serialization.XmlElementAttribute("Catalog")> Catalog
        ' New Object(-1) {} is a zero-length array, matching the operation's zero parameters.
        ' Invoke maps array entries to parameters by position.
        Dim results() As Object = Me.Invoke("GetProductCatalog", New Object(-1) {})
        ' Results holds the return value first and any out parameters after it. This operation has
        ' none of the latter, so index 0 is the Catalog.
        Return CType(results(0),Catalog)
    End Function
    
    ''' <summary>
    ''' Shorthand for the overload below with userState set to Nothing.
    ''' </summary>
    Public Overloads Sub GetProductCatalogAsync()
        Me.GetProductCatalogAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' Returns at once; the reply arrives later through OnGetProductCatalogOperationCompleted.
    ''' userState comes back unchanged in the event args and is the key CancelAsync uses to find
    ''' this call among pending ones.
    ''' </summary>
    Public Overloads Sub GetProductCatalogAsync(ByVal userState As Object)
        ' Creates the callback delegate on first use only and keeps it in the field for later
        ' calls.
        If (Me.GetProductCatalogOperationCompleted Is Nothing) Then
            Me.GetProductCatalogOperationCompleted = AddressOf Me.OnGetProductCatalogOperationCompleted
        End If
        Me.InvokeAsync("GetProductCatalog", New Object(-1) {}, Me.GetProductCatalogOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Runs when the base class reports completion. Under the event-based async pattern it is
    ''' posted to the synchronization context that was current when the call started. If no handler
    ''' is attached, the outcome, including any error, is dropped without notice.
    ''' </summary>
    Private Sub OnGetProductCatalogOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetProductCatalogCompletedEvent) Is Nothing) Then
            ' The base class passes an InvokeCompletedEventArgs typed as Object. Its Results is
            ' the same array the blocking call indexes, and Error is set instead when the call
            ' failed.
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetProductCatalogCompleted(Me, New GetProductCatalogCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Blocking call that sends only the request wrapper and the header, and returns the Contractor
    ''' element of the reply. Faults are thrown as in GetProductCatalog.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/GetContractorD"& _ 
        "ata", RequestElementName:="GetContractorDataRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetContractorData() As <System.Xml.Serialization.XmlElementAttribute("Contractor")> Contractor
        Dim results() As Object = Me.Invoke("GetContractorData", New Object(-1) {})
        Return CType(results(0),Contractor)
    End Function
    
    Public Overloads Sub GetContractorDataAsync()
        Me.GetContractorDataAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' Same cached-delegate start as GetProductCatalogAsync; the outcome reaches
    ''' GetContractorDataCompleted.
    ''' </summary>
    Public Overloads Sub GetContractorDataAsync(ByVal userState As Object)
        If (Me.GetContractorDataOperationCompleted Is Nothing) Then
            Me.GetContractorDataOperationCompleted = AddressOf Me.OnGetContractorDataOperationCompleted
        End If
        Me.InvokeAsync("GetContractorData", New Object(-1) {}, Me.GetContractorDataOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetContractorDataCompleted only when a handler is attached; otherwise the outcome is
    ''' discarded.
    ''' </summary>
    Private Sub OnGetContractorDataOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetContractorDataCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetContractorDataCompleted(Me, New GetContractorDataCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends the orders as one wrapped parameter. The serializer writes an element named after the
    ''' parameter, with one OrderInformationItem child per entry in the sales namespace. The reply's
    ''' OrderConfirmations list becomes the result.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/BookOrders", RequestElementName:="BookOrdersRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BookOrders(<System.Xml.Serialization.XmlArrayItemAttribute("OrderInformationItem", [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IsNullable:=false)> ByVal OrderInformations() As OrderInformation) As <System.Xml.Serialization.XmlArrayAttribute("OrderConfirmations"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IsNullable:=false)>  _
            OrderConfirmation()
        ' The array is wrapped as the single argument. Passing the array itself would, through
        ' array covariance, be read as one argument per order, and the call would not match the
        ' one-parameter method.
        Dim results() As Object = Me.Invoke("BookOrders", New Object() {OrderInformations})
        ' Cast to an array of OrderConfirmation; index 0 is the only result the operation defines.
        Return CType(results(0),OrderConfirmation())
    End Function
    
    Public Overloads Sub BookOrdersAsync(ByVal OrderInformations() As OrderInformation)
        Me.BookOrdersAsync(OrderInformations, Nothing)
    End Sub
    
    ''' <summary>
    ''' The order array is captured in the argument array now, but it is serialized later on the
    ''' background request. Changing it before the request is sent may therefore change what goes
    ''' out.
    ''' </summary>
    Public Overloads Sub BookOrdersAsync(ByVal OrderInformations() As OrderInformation, ByVal userState As Object)
        If (Me.BookOrdersOperationCompleted Is Nothing) Then
            Me.BookOrdersOperationCompleted = AddressOf Me.OnBookOrdersOperationCompleted
        End If
        Me.InvokeAsync("BookOrders", New Object() {OrderInformations}, Me.BookOrdersOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Delivers the confirmations, or the error, to BookOrdersCompleted subscribers.
    ''' </summary>
    Private Sub OnBookOrdersOperationCompleted(ByVal arg As Object)
        If (Not (Me.BookOrdersCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BookOrdersCompleted(Me, New BookOrdersCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends the item identifiers under one CancelItemsRequest wrapper. It returns whatever entries
    ''' the service lists in CancelationErrorList, read from the common namespace. The client does
    ''' not match these errors back to the identifiers it sent.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/CancelItems", RequestElementName:="CancelItemsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CancelItems(<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal ItemIdentifiers() As ItemIdentifier) As <System.Xml.Serialization.XmlArrayAttribute("CancelationErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            CancelationError()
        ' One-element argument array again, so the whole identifier array is the single parameter.
        Dim results() As Object = Me.Invoke("CancelItems", New Object() {ItemIdentifiers})
        Return CType(results(0),CancelationError())
    End Function
    
    Public Overloads Sub CancelItemsAsync(ByVal ItemIdentifiers() As ItemIdentifier)
        Me.CancelItemsAsync(ItemIdentifiers, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of CancelItems; it shares the cached-delegate pattern, and its outcome
    ''' reaches CancelItemsCompleted.
    ''' </summary>
    Public Overloads Sub CancelItemsAsync(ByVal ItemIdentifiers() As ItemIdentifier, ByVal userState As Object)
        If (Me.CancelItemsOperationCompleted Is Nothing) Then
            Me.CancelItemsOperationCompleted = AddressOf Me.OnCancelItemsOperationCompleted
        End If
        Me.InvokeAsync("CancelItems", New Object() {ItemIdentifiers}, Me.CancelItemsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Outcome is dropped when CancelItemsCompleted has no subscribers.
    ''' </summary>
    Private Sub OnCancelItemsOperationCompleted(ByVal arg As Object)
        If (Not (Me.CancelItemsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CancelItemsCompleted(Me, New CancelItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Same shape as CancelItems, but it sends ticket item identifiers under its own SOAPAction and
    ''' CancelTicketItemsRequest wrapper. Its reply list is read into the same CancelationError
    ''' type.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/CancelTicketIt"& _ 
        "ems", RequestElementName:="CancelTicketItemsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CancelTicketItems(<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal TicketItemIdentifiers() As TicketItemIdentifier) As <System.Xml.Serialization.XmlArrayAttribute("CancelationErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            CancelationError()
        ' The identifier array travels as a single parameter inside a one-element object array.
        Dim results() As Object = Me.Invoke("CancelTicketItems", New Object() {TicketItemIdentifiers})
        Return CType(results(0),CancelationError())
    End Function
    
    Public Overloads Sub CancelTicketItemsAsync(ByVal TicketItemIdentifiers() As TicketItemIdentifier)
        Me.CancelTicketItemsAsync(TicketItemIdentifiers, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of CancelTicketItems; its outcome reaches CancelTicketItemsCompleted.
    ''' </summary>
    Public Overloads Sub CancelTicketItemsAsync(ByVal TicketItemIdentifiers() As TicketItemIdentifier, ByVal userState As Object)
        If (Me.CancelTicketItemsOperationCompleted Is Nothing) Then
            Me.CancelTicketItemsOperationCompleted = AddressOf Me.OnCancelTicketItemsOperationCompleted
        End If
        Me.InvokeAsync("CancelTicketItems", New Object() {TicketItemIdentifiers}, Me.CancelTicketItemsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises CancelTicketItemsCompleted only when someone listens.
    ''' </summary>
    Private Sub OnCancelTicketItemsOperationCompleted(ByVal arg As Object)
        If (Not (Me.CancelTicketItemsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CancelTicketItemsCompleted(Me, New CancelTicketItemsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends block requests as BlockIdentificationCallItem entries. It returns the
    ''' IdentificationErrorList entries from the common namespace, not a per-item success list.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/BlockIdentific"& _ 
        "ations", RequestElementName:="BlockIdentificationsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BlockIdentifications(<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)> ByVal BlockIdentificationCallItems() As BlockIdentificationCallItem) As <System.Xml.Serialization.XmlArrayAttribute("IdentificationErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            IdentificationError()
        ' The call-item array is the only parameter, so it sits alone in the argument array.
        Dim results() As Object = Me.Invoke("BlockIdentifications", New Object() {BlockIdentificationCallItems})
        Return CType(results(0),IdentificationError())
    End Function
    
    Public Overloads Sub BlockIdentificationsAsync(ByVal BlockIdentificationCallItems() As BlockIdentificationCallItem)
        Me.BlockIdentificationsAsync(BlockIdentificationCallItems, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of BlockIdentifications; its outcome reaches
    ''' BlockIdentificationsCompleted.
    ''' </summary>
    Public Overloads Sub BlockIdentificationsAsync(ByVal BlockIdentificationCallItems() As BlockIdentificationCallItem, ByVal userState As Object)
        If (Me.BlockIdentificationsOperationCompleted Is Nothing) Then
            Me.BlockIdentificationsOperationCompleted = AddressOf Me.OnBlockIdentificationsOperationCompleted
        End If
        Me.InvokeAsync("BlockIdentifications", New Object() {BlockIdentificationCallItems}, Me.BlockIdentificationsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises BlockIdentificationsCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnBlockIdentificationsOperationCompleted(ByVal arg As Object)
        If (Not (Me.BlockIdentificationsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BlockIdentificationsCompleted(Me, New BlockIdentificationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Unlike BlockIdentifications, this sends bare Identification entries in the common namespace
    ''' rather than call items. The reply is read into the same IdentificationError list.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/UnblockIdentifi"& _ 
        "cations", RequestElementName:="UnblockIdentificationsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UnblockIdentifications(<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)> ByVal Identifications() As Identification) As <System.Xml.Serialization.XmlArrayAttribute("IdentificationErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            IdentificationError()
        ' The identification array travels as the one parameter.
        Dim results() As Object = Me.Invoke("UnblockIdentifications", New Object() {Identifications})
        Return CType(results(0),IdentificationError())
    End Function
    
    Public Overloads Sub UnblockIdentificationsAsync(ByVal Identifications() As Identification)
        Me.UnblockIdentificationsAsync(Identifications, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of UnblockIdentifications; its outcome reaches
    ''' UnblockIdentificationsCompleted.
    ''' </summary>
    Public Overloads Sub UnblockIdentificationsAsync(ByVal Identifications() As Identification, ByVal userState As Object)
        If (Me.UnblockIdentificationsOperationCompleted Is Nothing) Then
            Me.UnblockIdentificationsOperationCompleted = AddressOf Me.OnUnblockIdentificationsOperationCompleted
        End If
        Me.InvokeAsync("UnblockIdentifications", New Object() {Identifications}, Me.UnblockIdentificationsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises UnblockIdentificationsCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnUnblockIdentificationsOperationCompleted(ByVal arg As Object)
        If (Not (Me.UnblockIdentificationsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UnblockIdentificationsCompleted(Me, New UnblockIdentificationsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends consumption identifiers in the sales namespace and returns the ConsumptionList items
    ''' the service reports for them.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/CheckOrderCons"& _ 
        "umptionStatus", RequestElementName:="CheckOrderConsumptionStatusRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckOrderConsumptionStatus(<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IsNullable:=false)> ByVal ConsumptionIdentifierList() As ConsumptionIdentifier) As <System.Xml.Serialization.XmlArrayAttribute("ConsumptionList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales", IsNullable:=false)>  _
            ConsumptionItem()
        ' The identifier list is wrapped as one argument.
        Dim results() As Object = Me.Invoke("CheckOrderConsumptionStatus", New Object() {ConsumptionIdentifierList})
        Return CType(results(0),ConsumptionItem())
    End Function
    
    Public Overloads Sub CheckOrderConsumptionStatusAsync(ByVal ConsumptionIdentifierList() As ConsumptionIdentifier)
        Me.CheckOrderConsumptionStatusAsync(ConsumptionIdentifierList, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of CheckOrderConsumptionStatus; its outcome reaches
    ''' CheckOrderConsumptionStatusCompleted.
    ''' </summary>
    Public Overloads Sub CheckOrderConsumptionStatusAsync(ByVal ConsumptionIdentifierList() As ConsumptionIdentifier, ByVal userState As Object)
        If (Me.CheckOrderConsumptionStatusOperationCompleted Is Nothing) Then
            Me.CheckOrderConsumptionStatusOperationCompleted = AddressOf Me.OnCheckOrderConsumptionStatusOperationCompleted
        End If
        Me.InvokeAsync("CheckOrderConsumptionStatus", New Object() {ConsumptionIdentifierList}, Me.CheckOrderConsumptionStatusOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises CheckOrderConsumptionStatusCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnCheckOrderConsumptionStatusOperationCompleted(ByVal arg As Object)
        If (Not (Me.CheckOrderConsumptionStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CheckOrderConsumptionStatusCompleted(Me, New CheckOrderConsumptionStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Takes no arguments and returns the SystemAvailabilities list as AccessLocationItem entries
    ''' in the contractor namespace. Like every operation here, it still sends the authentication
    ''' header.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/CheckOnlineSta"& _ 
        "tus", RequestElementName:="CheckOnlineStatusRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function CheckOnlineStatus() As <System.Xml.Serialization.XmlArrayAttribute("SystemAvailabilities"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractor", IsNullable:=false)>  _
            AccessLocationItem()
        ' Zero-length argument array, as for the other parameterless operations.
        Dim results() As Object = Me.Invoke("CheckOnlineStatus", New Object(-1) {})
        Return CType(results(0),AccessLocationItem())
    End Function
    
    Public Overloads Sub CheckOnlineStatusAsync()
        Me.CheckOnlineStatusAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of CheckOnlineStatus; its outcome reaches CheckOnlineStatusCompleted.
    ''' </summary>
    Public Overloads Sub CheckOnlineStatusAsync(ByVal userState As Object)
        If (Me.CheckOnlineStatusOperationCompleted Is Nothing) Then
            Me.CheckOnlineStatusOperationCompleted = AddressOf Me.OnCheckOnlineStatusOperationCompleted
        End If
        Me.InvokeAsync("CheckOnlineStatus", New Object(-1) {}, Me.CheckOnlineStatusOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises CheckOnlineStatusCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnCheckOnlineStatusOperationCompleted(ByVal arg As Object)
        If (Not (Me.CheckOnlineStatusCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent CheckOnlineStatusCompleted(Me, New CheckOnlineStatusCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Looks up one permission by serial number. The string is written as a PermissionSerialNumber
    ''' element inside the request wrapper, and the reply's Permission element is returned. The
    ''' SOAPAction string is built from two literals, the second of which adds nothing.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/GetPermission"& _ 
        "", RequestElementName:="GetPermissionRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPermission(ByVal PermissionSerialNumber As String) As <System.Xml.Serialization.XmlElementAttribute("Permission")> Permission
        ' The serial number becomes the sole entry of the argument array.
        Dim results() As Object = Me.Invoke("GetPermission", New Object() {PermissionSerialNumber})
        Return CType(results(0),Permission)
    End Function
    
    Public Overloads Sub GetPermissionAsync(ByVal PermissionSerialNumber As String)
        Me.GetPermissionAsync(PermissionSerialNumber, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of GetPermission; its outcome reaches GetPermissionCompleted.
    ''' </summary>
    Public Overloads Sub GetPermissionAsync(ByVal PermissionSerialNumber As String, ByVal userState As Object)
        If (Me.GetPermissionOperationCompleted Is Nothing) Then
            Me.GetPermissionOperationCompleted = AddressOf Me.OnGetPermissionOperationCompleted
        End If
        Me.InvokeAsync("GetPermission", New Object() {PermissionSerialNumber}, Me.GetPermissionOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetPermissionCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnGetPermissionOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetPermissionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetPermissionCompleted(Me, New GetPermissionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Each Specified flag is marked XmlIgnore, so the flag itself is never sent. Following the XML
    ''' serializer's Specified convention, it decides whether the date beside it is sent. Example:
    ''' StartDateSpecified False with EndDateSpecified True sends EndDate and no StartDate, whatever
    ''' StartDate holds. OnlyValidOnes has no such partner, so it is always sent, False included.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/GetPermission"& _ 
        "s", RequestElementName:="GetPermissionsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetPermissions(ByVal Identification As Identification, ByVal StartDate As Date, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal StartDateSpecified As Boolean, ByVal EndDate As Date, <System.Xml.Serialization.XmlIgnoreAttribute()> ByVal EndDateSpecified As Boolean, ByVal OnlyValidOnes As Boolean) As <System.Xml.Serialization.XmlArrayAttribute("Permissions"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission", IsNullable:=false)>  _
            Permission()
        ' The six values must stay in the declared parameter order, because Invoke pairs them with
        ' the method's parameters by position.
        Dim results() As Object = Me.Invoke("GetPermissions", New Object() {Identification, StartDate, StartDateSpecified, EndDate, EndDateSpecified, OnlyValidOnes})
        Return CType(results(0),Permission())
    End Function
    
    Public Overloads Sub GetPermissionsAsync(ByVal Identification As Identification, ByVal StartDate As Date, ByVal StartDateSpecified As Boolean, ByVal EndDate As Date, ByVal EndDateSpecified As Boolean, ByVal OnlyValidOnes As Boolean)
        Me.GetPermissionsAsync(Identification, StartDate, StartDateSpecified, EndDate, EndDateSpecified, OnlyValidOnes, Nothing)
    End Sub
    
    ''' <summary>
    ''' Takes the same six values as the blocking call, in the same order. The Specified flags work
    ''' the same way here; its outcome reaches GetPermissionsCompleted.
    ''' </summary>
    Public Overloads Sub GetPermissionsAsync(ByVal Identification As Identification, ByVal StartDate As Date, ByVal StartDateSpecified As Boolean, ByVal EndDate As Date, ByVal EndDateSpecified As Boolean, ByVal OnlyValidOnes As Boolean, ByVal userState As Object)
        If (Me.GetPermissionsOperationCompleted Is Nothing) Then
            Me.GetPermissionsOperationCompleted = AddressOf Me.OnGetPermissionsOperationCompleted
        End If
        Me.InvokeAsync("GetPermissions", New Object() {Identification, StartDate, StartDateSpecified, EndDate, EndDateSpecified, OnlyValidOnes}, Me.GetPermissionsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetPermissionsCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnGetPermissionsOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetPermissionsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetPermissionsCompleted(Me, New GetPermissionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends block requests as BlockPermissionCallItem entries in the permission namespace. It
    ''' returns the PermissionErrorList entries from the common namespace.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/BlockPermissio"& _ 
        "ns", RequestElementName:="BlockPermissionsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function BlockPermissions(<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission", IsNullable:=false)> ByVal BlockPermissionCallItems() As BlockPermissionCallItem) As <System.Xml.Serialization.XmlArrayAttribute("PermissionErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            PermissionError()
        ' The call-item array travels as the one parameter.
        Dim results() As Object = Me.Invoke("BlockPermissions", New Object() {BlockPermissionCallItems})
        Return CType(results(0),PermissionError())
    End Function
    
    Public Overloads Sub BlockPermissionsAsync(ByVal BlockPermissionCallItems() As BlockPermissionCallItem)
        Me.BlockPermissionsAsync(BlockPermissionCallItems, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of BlockPermissions; its outcome reaches BlockPermissionsCompleted.
    ''' </summary>
    Public Overloads Sub BlockPermissionsAsync(ByVal BlockPermissionCallItems() As BlockPermissionCallItem, ByVal userState As Object)
        If (Me.BlockPermissionsOperationCompleted Is Nothing) Then
            Me.BlockPermissionsOperationCompleted = AddressOf Me.OnBlockPermissionsOperationCompleted
        End If
        Me.InvokeAsync("BlockPermissions", New Object() {BlockPermissionCallItems}, Me.BlockPermissionsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises BlockPermissionsCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnBlockPermissionsOperationCompleted(ByVal arg As Object)
        If (Not (Me.BlockPermissionsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent BlockPermissionsCompleted(Me, New BlockPermissionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends plain serial-number strings, each written as a PermissionSerialNumber element in the
    ''' permission namespace. It returns the same PermissionErrorList shape as BlockPermissions.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/UnblockPermiss"& _ 
        "ions", RequestElementName:="UnblockPermissionsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UnblockPermissions(<System.Xml.Serialization.XmlArrayItemAttribute("PermissionSerialNumber", [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission", IsNullable:=false)> ByVal PermissionSerialNumbers() As String) As <System.Xml.Serialization.XmlArrayAttribute("PermissionErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            PermissionError()
        ' The string array is wrapped as a single argument. Otherwise covariance would spread it
        ' into one argument per serial number.
        Dim results() As Object = Me.Invoke("UnblockPermissions", New Object() {PermissionSerialNumbers})
        Return CType(results(0),PermissionError())
    End Function
    
    Public Overloads Sub UnblockPermissionsAsync(ByVal PermissionSerialNumbers() As String)
        Me.UnblockPermissionsAsync(PermissionSerialNumbers, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of UnblockPermissions; its outcome reaches UnblockPermissionsCompleted.
    ''' </summary>
    Public Overloads Sub UnblockPermissionsAsync(ByVal PermissionSerialNumbers() As String, ByVal userState As Object)
        If (Me.UnblockPermissionsOperationCompleted Is Nothing) Then
            Me.UnblockPermissionsOperationCompleted = AddressOf Me.OnUnblockPermissionsOperationCompleted
        End If
        Me.InvokeAsync("UnblockPermissions", New Object() {PermissionSerialNumbers}, Me.UnblockPermissionsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises UnblockPermissionsCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnUnblockPermissionsOperationCompleted(ByVal arg As Object)
        If (Not (Me.UnblockPermissionsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UnblockPermissionsCompleted(Me, New UnblockPermissionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Sends UpdatePermissionCallItem entries in the permission namespace. Errors come back in the
    ''' same PermissionErrorList shape used by the block and unblock calls.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/UpdatePermissio"& _ 
        "ns", RequestElementName:="UpdatePermissionsRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function UpdatePermissions(<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/permission", IsNullable:=false)> ByVal UpdatePermissionCallItems() As UpdatePermissionCallItem) As <System.Xml.Serialization.XmlArrayAttribute("PermissionErrorList"), System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
            PermissionError()
        ' The update items travel as the one parameter.
        Dim results() As Object = Me.Invoke("UpdatePermissions", New Object() {UpdatePermissionCallItems})
        Return CType(results(0),PermissionError())
    End Function
    
    Public Overloads Sub UpdatePermissionsAsync(ByVal UpdatePermissionCallItems() As UpdatePermissionCallItem)
        Me.UpdatePermissionsAsync(UpdatePermissionCallItems, Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of UpdatePermissions; its outcome reaches UpdatePermissionsCompleted.
    ''' </summary>
    Public Overloads Sub UpdatePermissionsAsync(ByVal UpdatePermissionCallItems() As UpdatePermissionCallItem, ByVal userState As Object)
        If (Me.UpdatePermissionsOperationCompleted Is Nothing) Then
            Me.UpdatePermissionsOperationCompleted = AddressOf Me.OnUpdatePermissionsOperationCompleted
        End If
        Me.InvokeAsync("UpdatePermissions", New Object() {UpdatePermissionCallItems}, Me.UpdatePermissionsOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises UpdatePermissionsCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnUpdatePermissionsOperationCompleted(ByVal arg As Object)
        If (Not (Me.UpdatePermissionsCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent UpdatePermissionsCompleted(Me, New UpdatePermissionsCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Parameterless call that returns the Version element of the reply. It is still sent with the
    ''' authentication header.
    ''' </summary>
    <System.Web.Services.Protocols.SoapHeaderAttribute("AuthenticationHeaderValue"),  _
     System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://www.torvozo.com/contractor/dtaservice/v9/contractorservice/GetVersion", RequestElementName:="GetVersionRequest", RequestNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", ResponseNamespace:="http://www.torvozo.com/contractor/dtaservice/v9/contractormessages", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
    Public Function GetVersion() As <System.Xml.Serialization.XmlElementAttribute("Version")> Version
        ' Zero-length argument array for the parameterless operation.
        Dim results() As Object = Me.Invoke("GetVersion", New Object(-1) {})
        Return CType(results(0),Version)
    End Function
    
    Public Overloads Sub GetVersionAsync()
        Me.GetVersionAsync(Nothing)
    End Sub
    
    ''' <summary>
    ''' Asynchronous form of GetVersion; its outcome reaches GetVersionCompleted.
    ''' </summary>
    Public Overloads Sub GetVersionAsync(ByVal userState As Object)
        If (Me.GetVersionOperationCompleted Is Nothing) Then
            Me.GetVersionOperationCompleted = AddressOf Me.OnGetVersionOperationCompleted
        End If
        Me.InvokeAsync("GetVersion", New Object(-1) {}, Me.GetVersionOperationCompleted, userState)
    End Sub
    
    ''' <summary>
    ''' Raises GetVersionCompleted only when a handler is attached.
    ''' </summary>
    Private Sub OnGetVersionOperationCompleted(ByVal arg As Object)
        If (Not (Me.GetVersionCompletedEvent) Is Nothing) Then
            Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
            RaiseEvent GetVersionCompleted(Me, New GetVersionCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
        End If
    End Sub
    
    ''' <summary>
    ''' Passes the request to the base class, which cancels the pending asynchronous call started
    ''' with this userState. That call's Completed event then reports Cancelled. Only calls started
    ''' through an Async overload can be reached this way.
    ''' </summary>
    Public Shadows Sub CancelAsync(ByVal userState As Object)
        MyBase.CancelAsync(userState)
    End Sub
    
    ''' <summary>
    ''' Reports whether an address names localhost on a port of 1024 or above. Within this class the
    ''' result only steers the default-credentials logic in the constructor and the Url setter.
    ''' </summary>
    Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
        ' A missing address counts as not local and is never parsed, so checks against an unset
        ' base Url simply return False.
        If ((url Is Nothing)  _
                    OrElse (url Is String.Empty)) Then
            Return false
        End If
        ' System.Uri accepts only absolute addresses here. A relative or malformed string throws
        ' UriFormatException, which reaches the constructor or whoever set Url.
        Dim wsUri As System.Uri = New System.Uri(url)
        If ((wsUri.Port >= 1024)  _
                    AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
            Return true
        End If
        ' Any other host, or a port below 1024, ends here with False.
        Return false
    End Function
End Class
