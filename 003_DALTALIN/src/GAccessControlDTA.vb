' Implements the DTA flavour of the access-control layer by inheriting GAccessControl and handing
' most permission, keycard, barcode and ride operations to GMPermission, GMRide and GMInventory,
' while members with no DTA counterpart return fixed values. All remote work goes through SOAP
' proxies built by the Get...Service factories. Each factory reads the DALTALIN configuration from
' GDataProxy, attaches an authentication header (plus a sales context for inventory, sales,
' contact and permission) and sets a timeout. Init must run first, because it prepares GGlobal and
' opens the shared GGlobal.MDB connection that DisconnectDB later releases. Helpers turn external
' refs into catalogue and product ids, skipping "Artificial" placeholders, and build the
' ValidateIdentification requests that check a data carrier against each contractor.
Imports GBasic
Imports GData
Imports GDevice
Imports GKDLibCS
Imports GSDControl

Imports TorvoZo.CP.KeyDecode
Imports TorvoZo.CP.KeyProducts
Imports GBasicCS
Imports GGCLient
Imports DALTALIN.InventoryService
Imports DALTALIN.ContactService
Imports DALTALIN.PaymentConfigurationService
Imports DALTALIN.PermissionService
Imports DALTALIN.SalesConfigurationService
Imports DALTALIN.SalesService
Imports DALTALIN.SalesMessageService
Imports System.Web.Services
Imports System.Reflection
Imports System.Configuration

Public Class GAccessControlDTA
    Inherits Global.GSDControl.GAccessControl
    ''' <summary>
    ''' Inventory helper bound to this instance; IsProductDeposit delegates to it.
    ''' </summary>
    Private MInventory As New GMInventory(Me)
    ''' <summary>
    ''' These two constants and the four group properties below all begin with "Artificial", the
    ''' prefix that GetIdFromExternalRef and GetContractorCatalogueIdFromExternalRef treat as
    ''' carrying no remote id.
    ''' </summary>
    Public Const ArtificialPriceCategory As String = "Artificial Price category"
    Public Const ArtificialConsumerCategory As String = "Artificial Consumer category"
    ''' <summary>
    ''' Default web-service timeout in milliseconds, the unit of the proxy Timeout property. Every
    ''' parameterless Get...Service overload uses it, so 60000 gives each call one minute.
    ''' </summary>
    Private Const DEFAULT_TIMEOUT As Integer = 60000

    ''' <summary>
    ''' Product classification returned by GDataProxy.GetProductObjectType, with values counting up
    ''' from 0 in declaration order. ControlledProduct is the only member tested in this class, by
    ''' IsProductControlled and ValidateDataCarrier.
    ''' </summary>
    Public Enum ProductObjectTypeEnum
        UnknownProduct = 0
        MerchandizeProduct
        PaperProduct
        ControlledProduct
        PackageProduct
    End Enum

    Public Shared ReadOnly Property Merchandize_Group As String
        Get
            Return "Artificial Merchandize Group"
        End Get
    End Property
    Public Shared ReadOnly Property PaperTicket_Group As String
        Get
            Return "Artificial PaperTicket Group"
        End Get
    End Property
    Public Shared ReadOnly Property Controlled_Group As String
        Get
            Return "Artificial Controlled Group"
        End Get
    End Property
    Public Shared ReadOnly Property Package_Group As String
        Get
            Return "Artificial Package Group"
        End Get
    End Property

    Public Sub New()
        ' Records the DTA access-control type in the inherited field; nothing else is set up until
        ' Init is called.
        m_AccessControlType = Global.GSDControl.GAccessControl.AccessControlTypeEnum.DTA
    End Sub

    Public Overrides Function Init() As Boolean
        ' Order matters: GGlobal must be initialised first, because the trace check reads
        ' GGlobal.logFile and ConnectDB reads GGlobal.MyDSN. A failed GGlobal.Init returns before
        ' any database connection is attempted.
        If Not GGlobal.Init() Then
            Return False
        Else
            ' The web-service trace extension is registered only when web tracing is enabled in
            ' the log configuration, and this happens before any proxy is created by the factories
            ' below.
            If GGlobal.logFile.IsWebTraceEnabled Then
                WebServiceTraceExtension.RegisterWebServiceTraceExtension()
            End If
            Return ConnectDB()
        End If
    End Function
    Public Overrides Function ConnectDB() As Boolean
        ' Idempotent: an existing shared connection is reused and reported as success, so Init can
        ' run more than once without opening a second GMDB.
        If Not (GGlobal.MDB Is Nothing) Then
            Return True
        Else
            ' The connection object is shared through GGlobal.MDB and opened with the DSN in
            ' GGlobal.MyDSN; the result of GMDB.Init becomes the result of ConnectDB.
            GGlobal.MDB = New GMDB
            Return GGlobal.MDB.Init(GGlobal.MyDSN)
        End If
    End Function
    Public Overrides Sub DisconnectDB()
        ' Acts only when a connection exists, so repeated calls do nothing. After disposing, the
        ' field is cleared so the next ConnectDB opens a fresh connection, and GDataProxy is reset
        ' along with it.
        If Not (GGlobal.MDB Is Nothing) Then
            GGlobal.MDB.Dispose()
            GGlobal.MDB = Nothing
            GDataProxy.Reset()
        End If
    End Sub

    Public Function FindConfig() As GCConfig
        Return DALTALIN.GCConfig.Find()
    End Function

    'Notification
    Public Function FindNotificationLastCall() As GNotificationLastCall
        Return GNotificationLastCall.Find()
    End Function

    Protected Overrides Function GetAccessControlFeatures() As Integer
        ' Reports the supported barcode-related features as one Integer, with the listed enum
        ' members combined by a bitwise Or.
        Return (AccessControlFeaturesEnum.AddBarcodePermissions Or _
                    AccessControlFeaturesEnum.BarcodePermissions Or _
                    AccessControlFeaturesEnum.CancelBarcodePermissions Or _
                    AccessControlFeaturesEnum.BlocListBarcodePermissions Or _
                    AccessControlFeaturesEnum.CreateBarcodePermissions)
    End Function

    Private Function NotImplemented() As ValidationView
        ' Common failure result for overrides that have no DTA implementation; the ValidationView
        ' carries False and a fixed message.
        Return New ValidationView(False, "Not implemented")
    End Function

    Public Shared Function CreateExternalRefForMoreInfo(ByVal ContractorId As String, ByVal AttributeTypeId As String, ByVal Key As String) As GBString
        ' Builds the code part as AttributeTypeId followed by Key in square brackets, then joins
        ' it with ContractorId through GGBasic.FormatId. For example, AttributeTypeId "Color" and
        ' Key "Red" give the code "Color[Red]", which DecodeMoreInfoExternalRef splits back apart.
        Dim temp As New GBString(AttributeTypeId & "[" & Key & "]")
        Return New GBString(GGBasic.FormatId(New GBString(ContractorId), temp))
    End Function
    Public Shared Sub DecodeMoreInfoExternalRef(ByVal ExternalRef As GBString, ByRef ContractorId As String, ByRef AttributeTypeId As String, ByRef Key As String)
        ' Reads the code part of the id and splits it on "["; the contractor comes from the
        ' company-code part of the same id.
        Dim code As String = GGBasic.GetCodeFromId(ExternalRef.Value).Value
        Dim tablou() As String = code.Split(New [Char]() {"["c})
        ' A code with no "[" holds no attribute/key pair, so all three outputs are set to empty
        ' strings rather than left with the caller's values.
        If tablou.Length = 1 Then
            ContractorId = ""
            AttributeTypeId = ""
            Key = ""
        Else
            AttributeTypeId = tablou(0)
            ' The closing bracket is cut from the second piece, so "Red]" becomes "Red"; the code
            ' "Color[Red]" therefore yields "Color" and "Red".
            Key = tablou(1).Remove(tablou(1).IndexOf("]"c), 1)
            ContractorId = GGBasic.GetCompanyCodeFromId(ExternalRef.Value).Value
        End If
    End Sub

    'The Id (ContractorAttributeTypeId<-ExternalRef) is the string got after the first "-"
    Public Shared Function GetIdFromExternalRef(ByVal externalRef As String) As String
        ' Returns the code part of the id, or Nothing when that part is empty or starts with
        ' "Artificial" (as the constants and group names of this class do). Placeholder refs
        ' therefore produce no product or category id.
        Dim arr As String = GGBasic.GetCodeFromId(externalRef).Value
        If arr.StartsWith("Artificial") Or arr = "" Then
            Return Nothing
        End If
        Return arr
    End Function
    Public Shared Function GetContractorCatalogueIdFromExternalRef(ByVal externalRef As String) As String
        ' Applies the same rule as GetIdFromExternalRef, but to the company-code part;
        ' ValidateDataCarrier compares the result with each contractor's CatalogId.
        Dim arr As String = GGBasic.GetCompanyCodeFromId(externalRef).Value
        If arr.StartsWith("Artificial") Or arr = "" Then
            Return Nothing
        End If
        Return arr
    End Function

    ''' <summary>
    ''' Initializes the PaymentConfigurationService instance using parameters from DALTALIN configuration
    ''' </summary>
    Public Shared Function GetPaymentConfigurationService() As PaymentConfigurationService.TorvozoPaymentConfigurationServicev1
        ' Every parameterless factory overload uses DEFAULT_TIMEOUT. Each call builds a new proxy
        ' object, so headers set on one instance do not carry over to another.
        Return GetPaymentConfigurationService(DEFAULT_TIMEOUT)
    End Function

    Public Shared Function GetPaymentConfigurationService(ByVal Timeout As Integer) As PaymentConfigurationService.TorvozoPaymentConfigurationServicev1
        ' Retrieve the DALTALIN configuration
        ' If the configuration is inexistent => throw an exception
        Dim config As GCConfig = GDataProxy.GetConfig
        If config Is Nothing Then
            Throw New Exception("Missing DALTALIN configuration")
        End If

        ' The payment and sales-configuration services receive only an authentication header, with
        ' no sales context. ShortName serves as both ClientName and WorkingClientName, and
        ' credentials come from the GCConfig read just above.
        Dim header As New PaymentConfigurationService.AuthenticationHeader
        header.ClientName = config.ShortName
        header.UserName = config.UserName
        header.Password = config.Password
        header.WorkingClientName = config.ShortName

        Dim ws As New PaymentConfigurationService.TorvozoPaymentConfigurationServicev1
        ws.Url = config.PaymentConfigurationServiceURL
        ws.AuthenticationHeaderValue = header
        ws.Timeout = Timeout
        Return ws
    End Function

    Public Shared Function GetSalesConfigurationService() As SalesConfigurationService.TorvozoSalesConfigurationService
        Return GetSalesConfigurationService(DEFAULT_TIMEOUT)
    End Function

    Public Shared Function GetSalesConfigurationService(ByVal Timeout As Integer) As SalesConfigurationService.TorvozoSalesConfigurationService
        ' Retrieve the DALTALIN configuration
        ' If the configuration is inexistent => throw an exception
        Dim config As GCConfig = GDataProxy.GetConfig
        If config Is Nothing Then
            Throw New Exception("Missing DALTALIN configuration")
        End If

        Dim header As New SalesConfigurationService.AuthenticationHeader
        header.ClientName = config.ShortName
        header.UserName = config.UserName
        header.Password = config.Password
        header.WorkingClientName = config.ShortName

        ' Built like the payment service, differing only in proxy type and in the configured URL.
        Dim ws As New SalesConfigurationService.TorvozoSalesConfigurationService
        ws.Url = config.SalesConfigurationServiceURL
        ws.AuthenticationHeaderValue = header
        ws.Timeout = Timeout
        Return ws
    End Function

    Public Shared Function GetSalesMessageService() As SalesMessageService.TorvozoSalesMessageService
        Return GetSalesMessageService(DEFAULT_TIMEOUT)
    End Function

    Public Shared Function GetSalesMessageService(ByVal Timeout As Integer) As SalesMessageService.TorvozoSalesMessageService
        ' Retrieve the DALTALIN configuration
        ' If the configuration is inexistent => throw an exception
        Dim config As GCConfig = GDataProxy.GetConfig
        If config Is Nothing Then
            Throw New Exception("Missing DALTALIN configuration")
        End If

        Dim header As New SalesMessageService.AuthenticationHeader
        header.ClientName = config.ShortName
        header.UserName = config.UserName
        header.Password = config.Password
        ' Unlike the other factories, the message service uses the sales channel name as
        ' WorkingClientName instead of ShortName.
        header.WorkingClientName = config.SalesChannelName

        Dim ws As New SalesMessageService.TorvozoSalesMessageService
        ws.Url = config.SalesMessageServiceURL
        ws.AuthenticationHeaderValue = header
        ws.Timeout = Timeout
        Return ws
    End Function

    ''' <summary>
    ''' Initializes the InventoryService instance using parameters from DALTALIN configuration
    ''' </summary>
    Public Shared Function GetInventoryService() As InventoryService.TorvozoInventoryServicev16
        Return GetInventoryService(DEFAULT_TIMEOUT)
    End Function

    Public Shared Function GetInventoryService(ByVal Timeout As Integer) As InventoryService.TorvozoInventoryServicev16
        ' Retrieve the DALTALIN configuration
        ' If the configuration is inexistent => throw an exception
        Dim config As GCConfig = GDataProxy.GetConfig
        If config Is Nothing Then
            Throw New Exception("Missing DALTALIN configuration")
        End If
        'Sales Context SOAP Header
        Dim context As New InventoryService.SalesContext
        ' ItemElementName and Item1ElementName tell the serializer which element names Item and
        ' Item1 are written under. Each must stay paired with the value assigned right after it.
        context.ItemElementName = InventoryService.ItemChoiceType.PointOfSaleName 'do not change
        context.Item = config.PointOfSaleName
        context.Item1ElementName = InventoryService.Item1ChoiceType.SalesChannelName 'do not change
        context.Item1 = config.SalesChannelName

        'Authentication SOAP Header
        Dim header As New InventoryService.AuthenticationHeader
        header.ClientName = config.ShortName
        header.UserName = config.UserName
        header.Password = config.Password
        ' The sales context travels inside the authentication header, so the point of sale and
        ' sales channel go with every call made through this proxy.
        header.SalesContext = context
        header.WorkingClientName = config.ShortName

        Dim ws As New InventoryService.TorvozoInventoryServicev16
        ws.Url = config.InventoryServiceURL
        ws.AuthenticationHeaderValue = header
        ws.Timeout = Timeout
        Return ws
    End Function

    ''' <summary>
    ''' Initializes the SalesService instance using parameters from DALTALIN configuration
    ''' </summary>
    Public Shared Function GetSalesService() As SalesService.TorvozoSalesServicev16
        Return GetSalesService(DEFAULT_TIMEOUT)
    End Function

    Public Shared Function GetSalesService(ByVal Timeout As Integer) As SalesService.TorvozoSalesServicev16
        ' Retrieve the DALTALIN configuration
        ' If the configuration is inexistent => throw an exception
        Dim config As GCConfig = GDataProxy.GetConfig
        If config Is Nothing Then
            Throw New Exception("Missing DALTALIN configuration")
        End If
        'Sales Context SOAP Header
        Dim context As New SalesService.SalesContext
        ' Same point-of-sale and sales-channel context as the inventory service; contact and
        ' permission services below repeat it.
        context.ItemElementName = SalesService.ItemChoiceType.PointOfSaleName 'do not change
        context.Item = config.PointOfSaleName
        context.Item1ElementName = SalesService.Item1ChoiceType.SalesChannelName 'do not change
        context.Item1 = config.SalesChannelName

        'Authentication SOAP Header
        Dim header As New SalesService.AuthenticationHeader
        header.ClientName = config.ShortName
        header.UserName = config.UserName
        header.Password = config.Password
        header.SalesContext = context
        header.WorkingClientName = config.ShortName

        Dim ws As New SalesService.TorvozoSalesServicev16
        ws.Url = config.SalesServiceURL
        ws.AuthenticationHeaderValue = header
        ws.Timeout = Timeout
        Return ws
    End Function

    ''' <summary>
    ''' Initializes the ContactService instance using parameters from DALTALIN configuration
    ''' </summary>
    Public Shared Function GetContactService() As ContactService.TorvozoContactServicev16
        Return GetContactService(DEFAULT_TIMEOUT)
    End Function

    Public Shared Function GetContactService(ByVal Timeout As Integer) As ContactService.TorvozoContactServicev16
        ' Retrieve the DALTALIN configuration
        ' If the configuration is inexistent => throw an exception
        Dim config As GCConfig = GDataProxy.GetConfig
        If config Is Nothing Then
            Throw New Exception("Missing DALTALIN configuration")
        End If

        'Sales Context SOAP Header
        Dim context As New ContactService.SalesContext
        context.ItemElementName = ContactService.ItemChoiceType.PointOfSaleName 'do not change
        context.Item = config.PointOfSaleName
        context.Item1ElementName = ContactService.Item1ChoiceType.SalesChannelName 'do not change
        context.Item1 = config.SalesChannelName

        'Authentication SOAP Header
        Dim header As New ContactService.AuthenticationHeader
        header.ClientName = config.ShortName
        header.UserName = config.UserName
        header.Password = config.Password
        header.SalesContext = context
        header.WorkingClientName = config.ShortName


        Dim ws As New ContactService.TorvozoContactServicev16
        ws.Url = config.ContactServiceURL
        ws.AuthenticationHeaderValue = header
        ws.Timeout = Timeout
        Return ws
    End Function

    ''' <summary>
    ''' Initializes the PermissionService instance using parameters from DALTALIN configuration
    ''' </summary>
    Friend Shared Function GetPermissionService() As PermissionService.TorvozoPermissionServicev16
        ' Friend scope limits the permission proxy factories to this assembly, unlike the Public
        ' factories above.
        Return GetPermissionService(DEFAULT_TIMEOUT)
    End Function

    Friend Shared Function GetPermissionService(ByVal Timeout As Integer) As PermissionService.TorvozoPermissionServicev16
        ' Retrieve the DALTALIN configuration
        ' If the configuration is inexistent => throw an exception
        Dim config As GCConfig = GDataProxy.GetConfig
        If config Is Nothing Then
            Throw New Exception("Missing DALTALIN configuration")
        End If

        'Sales Context SOAP Header
        Dim context As New PermissionService.SalesContext
        context.ItemElementName = PermissionService.ItemChoiceType.PointOfSaleName 'do not change
        context.Item = config.PointOfSaleName
        context.Item1ElementName = PermissionService.Item1ChoiceType.SalesChannelName 'do not change
        context.Item1 = config.SalesChannelName

        'Authentication SOAP Header
        Dim header As New PermissionService.AuthenticationHeader
        header.ClientName = config.ShortName
        header.UserName = config.UserName
        header.Password = config.Password
        header.SalesContext = context
        header.WorkingClientName = config.ShortName

        Dim ws As New PermissionService.TorvozoPermissionServicev16
        ws.Url = config.PermissionServiceURL
        ws.AuthenticationHeaderValue = header
        ws.Timeout = Timeout
        Return ws
    End Function

    Public Overrides Function Connect(ByVal CompanyCode As String) As GSDControl.ValidationView
        ' Connect and Disconnect always return success. Each proxy carries its own credentials in
        ' its header, so this class keeps no session to open or close.
        Return New ValidationView(True)
    End Function

    Public Overrides Function Disconnect(ByVal CompanyCode As String) As GSDControl.ValidationView
        Return New ValidationView(True)
    End Function

    Public Overrides Function CheckOnlineServer(ByVal CompanyCode As String) As GSDControl.ValidationView
        Dim result As GSDControl.ValidationView
        Try
            ' Reachability is probed with an inventory GetVersion call using a 50000 ms timeout.
            ' The response content is ignored; only whether the call throws matters.
            Dim versionRequest As New InventoryService.GetVersionRequest
            Dim ws As InventoryService.TorvozoInventoryServicev16 = GetInventoryService(50000)
            Dim versionResponse As InventoryService.GetVersionResponse = ws.GetVersion(versionRequest)
            result = New ValidationView(True)
        Catch ex As Exception
            ' Any failure, including a missing configuration thrown by the factory, is logged in
            ' full and returned with just its message.
            GGlobal.logFile.Log(TraceLevel.Error, ex.ToString)
            result = New GSDControl.ValidationView(False, ex.Message)
        End Try
        Return result
    End Function

    Public Overrides Function CountPendingPermissions(ByVal CompanyCode As String) As Integer
        Return 0
    End Function

    Public Overrides Function EncodingMode() As GSDControl.GAccessControl.EncodingModeEnum
        ' The encoding mode comes from the DALTALIN configuration; GetBarCodePermissions and
        ' CreateBarcodePermissions branch on the same setting.
        Return GDataProxy.GetConfig.EncodingMode
    End Function

    Public Overrides Function EncodeKeycard(ByVal BLLDevice As GKDLibCS.IDataCarrierUpdater, ByVal dc As GKDLibCS.RFDataCarrier, ByVal Request As GDevice.GRequest, _
                                            ByVal AutoRecycle As Boolean, ByVal DeleteExpiredLevels As Boolean, ByVal IsBatch As Boolean) As GSDControl.EncodeKeycardResponseView
        ' IsReservedOrder(Request) tells GMPermission whether the request carries ticket items
        ' from a reservation.
        Return GMPermission.EncodeKeycard(BLLDevice, dc, Request, AutoRecycle, DeleteExpiredLevels, IsBatch, IsReservedOrder(Request))
    End Function

    Public Overrides Function GetKeycardPermissions(ByVal CompanyCode As String, ByVal DataCarrier As GKDLibCS.RFDataCarrier) As GSDControl.PermissionResponseView
        Return Global.DALTALIN.GMPermission.GetKeycardPermissions(CompanyCode, DataCarrier)
    End Function

    Public Overrides Function GetBarCodePermissions(ByVal CompanyCode As String, ByVal BarCodeData As String, ByRef SerialNumber As GSDControl.DataCarrierIdView) As GSDControl.PermissionResponseView
        ' If the current configuration mode is barcode-keycard and the barcode passed as argument is not empty => return the permission(s) on barcode
        If GDataProxy.GetConfig.EncodingMode = GSDControl.GAccessControl.EncodingModeEnum.BarCodeCard Then
            Return Global.DALTALIN.GMPermission.GetBarCodePermissions(CompanyCode, BarCodeData, SerialNumber)
        End If
        ' In any mode other than BarCodeCard no barcode lookup is done, and the caller receives
        ' Nothing rather than an empty response.
        Return Nothing
    End Function

    Public Overrides Function BlockDataCarrier(ByVal CompanyCode As String, ByVal SerialNumber As GSDControl.DataCarrierIdView, ByVal StartDate As Date, ByVal EndDate As Date, ByVal message As String) As GSDControl.ValidationView
        ' The dates and message are not passed on; GMPermission blocks by company code and serial
        ' number only.
        Return Global.DALTALIN.GMPermission.BlockDataCarrier(CompanyCode, SerialNumber)
    End Function

    Public Overrides Function BlockPermissions(ByVal CompanyCode As String, ByVal Permissions As GSDControl.GPermissionCollection, ByVal StartDate As Date, ByVal EndDate As Date, ByVal message As String) As GSDControl.ValidationView
        ' As with BlockDataCarrier, the date range and message are dropped and only the permission
        ' collection is forwarded.
        Return Global.DALTALIN.GMPermission.BlockPermissions(CompanyCode, Permissions)
    End Function

    Public Overrides Function IsDataCarrierBlocked(ByVal CompanyCode As String, ByVal DatacarrierId As GSDControl.DataCarrierIdView) As GSDControl.DataCarrierStatusEnum
        ' Blocking status is not queried here: every carrier reports NotBlocked, and
        ' GetBlockingMessage returns an empty string.
        Return DataCarrierStatusEnum.NotBlocked
    End Function

    Public Overrides Function GetBlockingMessage(ByVal CompanyCode As String, ByVal DatacarrierId As GSDControl.DataCarrierIdView) As String
        Return String.Empty
    End Function

    Public Overrides Function UnblockDataCarrier(ByVal CompanyCode As String, ByVal DatacarrierId As GSDControl.DataCarrierIdView) As GSDControl.ValidationView
        Return Global.DALTALIN.GMPermission.UnblockDataCarrier(CompanyCode, DatacarrierId)
    End Function

    Public Overrides Function UnblockPermission(ByVal CompanyCode As String, ByVal DatacarrierId As GSDControl.DataCarrierIdView, ByVal PermissionId As String) As GSDControl.ValidationView
        Return Global.DALTALIN.GMPermission.UnblockPermission(CompanyCode, DatacarrierId, PermissionId)
    End Function

    Public Overrides Function CancelPermission(ByVal CompanyCode As String, ByVal Permission As GSDControl.PermissionView) As GSDControl.ValidationView
        Return GMPermission.CancelPermission(CompanyCode, Permission)
    End Function

    Public Overrides Function CancelPermissionById(ByVal CompanyCode As String, ByVal DataCarrier As GSDControl.DataCarrierIdView, ByVal PermissionId As String, ByVal EndDate As Date) As GSDControl.ValidationView
        Return GMPermission.CancelPermissionById(CompanyCode, DataCarrier, PermissionId, EndDate)
    End Function

    Public Overrides Function GetG7PermissionId(ByVal DTAReservationId As GSDControl.DTAReservationIdView, ByVal AccessControlReservationId As String) As GSDControl.G7PermissionIdView
        ' Always Nothing: no mapping from a DTA reservation id to a permission id is offered.
        Return Nothing
    End Function

    'Used to extract details about a datacarrier based on the permission Id
    Public Overrides Sub DecodePermissionId(ByVal PermissionId As String, ByRef CashDeskCode As Integer, ByRef TicketNumber As Integer)
        'Not implemented with DTA (good old iD permission Id )
    End Sub

    Public Overrides Function GetPermissions(ByVal CompanyCode As String, ByVal DatacarrierId As String) As GSDControl.PermissionResponseView
        ' Ids beginning with "12-" are parsed into a DataCarrierIdView and looked up as barcode
        ' permissions by serial number; every other id goes to the general permission lookup
        ' unchanged.
        If (DatacarrierId.StartsWith("12-")) Then
            Dim DataCarrierId2 As New Global.GSDControl.DataCarrierIdView(DatacarrierId)
            Return Global.DALTALIN.GMPermission.GetBarCodePermissions(CompanyCode, DataCarrierId2.SerialNumber, DataCarrierId2)
        Else
            Return Global.DALTALIN.GMPermission.GetPermissions(CompanyCode, DatacarrierId)
        End If
    End Function

    Public Overrides Function CancelKeycard(ByVal BLLDevice As GKDLibCS.BLLDevice, ByVal dc As RFDataCarrier, ByVal Request As GRequest) As Boolean
        Return GMPermission.CancelKeycard(Request, BLLDevice, dc)
    End Function

    Public Overrides Function CreateBarcodePermissions(ByVal request As Global.GDevice.GRequest) As Global.GSDControl.CreateBarcodePermissionsView
        If request.IsSpecimen Then
            ' Do not do anything if the issuance is a specimen
            Return New Global.GSDControl.CreateBarcodePermissionsView(Global.GSDControl.CreateBarcodePermissionsStatusEnum.OK)
        End If
        If request.IsDuplicate() Or String.IsNullOrEmpty(request.TicketCode.Value) Then
            ' Do not do anything if the request is a duplicate
            ' Do not do anything if there is no tickets on the request
            Return New GSDControl.CreateBarcodePermissionsView(GSDControl.CreateBarcodePermissionsStatusEnum.OK)
        End If

        ' Only BarCodeCard mode creates permissions here. AC_Barcode leaves it to the coder, and
        ' Keycard, like any unlisted mode, falls through to the final OK.
        Select Case GDataProxy.GetConfig.EncodingMode
            Case GAccessControl.EncodingModeEnum.BarCodeCard ' Prepare a barcode code permission
                ' Requests carrying reservation ticket items (see IsReservedOrder) take the
                ' reserved-ticket path instead of creating new barcode permissions.
                If IsReservedOrder(request) Then
                    Return GMPermission.CreateBarcodePermissionForReservedTicket(request)
                End If
                Return GMPermission.CreateBarcodePermissions(request)
            Case GAccessControl.EncodingModeEnum.AC_Barcode ' A barcode permission will be generated directly on the coder
                Return New GSDControl.CreateBarcodePermissionsView(GSDControl.CreateBarcodePermissionsStatusEnum.OK)
            Case GAccessControl.EncodingModeEnum.Keycard
        End Select

        Return New GSDControl.CreateBarcodePermissionsView(GSDControl.CreateBarcodePermissionsStatusEnum.OK)
    End Function

    Public Overrides Function AddBarcodePermissions(ByVal request As GDevice.GRequest, ByVal barcodeData As String) As GSDControl.CreateBarcodePermissionsStatusEnum
        ' Always OK with no action; no barcode is attached to an existing permission in this
        ' implementation.
        Return GSDControl.CreateBarcodePermissionsStatusEnum.OK
    End Function

    Public Overrides Function DeletePermissionOnDataCarrier(ByVal companyCode As String, ByVal bllDevice As BLLDevice, ByVal directory As GKDLibCS.Directory, ByVal permission As GSDControl.PermissionView) As ValidationView
        Return NotImplemented()
    End Function

    Public Overrides Function RecycleDataCarrier(ByVal companyCode As String, ByVal bllDevice As BLLDevice, ByVal directory As GKDLibCS.Directory) As ValidationView
        ' Unblocking happens only after a successful recycle (a non-null result whose Value is
        ' True), and its result replaces the recycle result. A failed or Nothing recycle result is
        ' returned as it is.
        Dim rc As ValidationView = GMPermission.RecycleDataCarrier(companyCode, directory)
        If Not rc Is Nothing AndAlso rc.Value Then
            Dim dataCarrierId As New DataCarrierIdView(directory.Descriptor)
            rc = GMPermission.UnblockDataCarrier(companyCode, dataCarrierId)
        End If
        Return rc
    End Function

    Public Overrides Function RevokePermission(ByVal PermissionId As String, ByVal Reason As String) As GSDControl.ValidationView
        Try
            ' Three outcomes are possible. A response yields its Successful flag, an exception
            ' yields False with the full exception text, and a Nothing response yields plain
            ' False.
            Dim response As PermissionService.RevokePermissionResponse = GMPermission.RevokePermission(PermissionId, Reason)
            If Not response Is Nothing Then
                Return New ValidationView(response.Successful)
            End If
        Catch ex As Exception
            Return New ValidationView(False, ex.ToString)
        End Try
        Return New ValidationView(False)
    End Function

    Public Overrides Function GetAccessControlProduct(ByVal Filter As GSDControl.GProductFilter) As GSDControl.GProductView
        ' Asking for all the products in this table is not acceptable in DTA context
        Return Nothing
    End Function

    Public Overrides Function IsProductDeposit(ByVal Filter As GSDControl.GProductFilter) As Boolean
        Return MInventory.IsProductDeposit(Filter)
    End Function

    Public Overrides Function IsProductControlled(ByVal Filter As GSDControl.GProductFilter) As Boolean
        ' A product counts as controlled only when GDataProxy classifies its company code, ticket
        ' code and usage as ControlledProduct. Every other type, including UnknownProduct, gives
        ' False.
        Return (GDataProxy.GetProductObjectType(New GTicketCodeUsage(Filter.Ticket.CompanyCode.Value, Filter.Ticket.Code.Value, Filter.TicketUsage)) = ProductObjectTypeEnum.ControlledProduct)
    End Function

    Public Overrides Function GetDTALocations(ByVal CompanyCode As String) As GSDControl.GCollectionLocationView
        Return Nothing
    End Function

    Public Overrides Function GetEncodingProductProperties(ByVal SupportedChipIds() As Integer, ByVal Filter As GSDControl.GProductFilter) As GSDControl.GCollectionDTAProperty
        Return Nothing
    End Function

    Public Overrides Function GetProductDTAProperties(ByVal Filter As GSDControl.GProductFilter) As GSDControl.GCollectionDTAProperty
        Return Nothing
    End Function

    Public Overrides Function CheckDTAProductConfiguration(ByVal CompanyCode As String, ByVal ProductFilter As GSDControl.GProductFilter, ByVal ClientId As Integer) As GSDControl.ValidationView
        ' Always fails without a message, whatever product or client is given.
        Return New ValidationView(False)
    End Function

    Public Overrides Function GetDTACatalogId(ByVal DefaultValue As String) As String
        Return ""
    End Function

    Public Overrides Function GetDTAContractorId(ByVal CompanyCode As String) As String
        Return ""
    End Function

    Public Overrides Function GetDTACashDeskId(ByVal DTAClientId As String, ByRef EmitterId As String, ByRef CashDeskId As Integer) As GSDControl.ValidationView
        Return NotImplemented()
    End Function
    Public Overrides Function GetWebCashDeskConfig(ByVal EmitterId As String, ByVal ClienId As String, ByVal TicketSellerId As String, ByRef TicketSellerName As String) As GSDControl.ValidationView
        Return NotImplemented()
    End Function

    Public Overrides Function GetRideForInvoicing(ByVal CompanyCode As String, ByVal StartDate As Date, ByVal EndDate As Date, ByVal Mode As GSDControl.IRide.RideForInvoicingModeEnum, ByVal RideFilters As GSDControl.GCollectionGRideFilter) As GSDControl.GCollectionGRideView
        ' Cannot be implemented because only invalid Rides and Contracted Rides can be seen
        Return Nothing
    End Function

    Public Overrides Function GetRideHistory(ByVal CompanyCode As String, ByVal StartDate As Date, ByVal EndDate As Date, ByVal RideFilter As GSDControl.GRideFilter, ByVal IncludeErroneous As Boolean) As GSDControl.GCollectionGRideView
        ' IncludeErroneous is not forwarded; GMRide receives only the company, date range and
        ' filter.
        Return GMRide.GetRideHistory(CompanyCode, StartDate, EndDate, RideFilter)
    End Function

    Public Overrides Function GetCounters(ByVal CompanyCode As String, ByVal flags As GSDControl.CounterTypeEnum) As GSDControl.CounterView()
        'Nothing to do with DTA. No counter scenarios
        Return Nothing
    End Function

    Public Function ValidateDataCarrier(ByVal companyCode As String, ByVal datacarrier As GSDControl.DataCarrierIdView, ByRef result As SalesService.IdentificationValidationEnum) As GSDControl.ValidationView
        ' Builds a bare RFDataCarrier from the id view's chip type and serial number, with no
        ' layers, ticket or price group. It then validates through the full overload with
        ' WithLayer False.
        Dim dc As New RFDataCarrier
        dc.Descriptor = New RFDataCarrierDescriptor(CByte(datacarrier.ChipType), CULng(datacarrier.SerialNumber))
        Return ValidateDataCarrier(companyCode, dc, Nothing, Nothing, False, result)
    End Function

    Public Function ValidateDataCarrier(ByVal companyCode As String, ByVal DataCarrier As RFDataCarrier, ByVal ticket As GTicket, ByVal priceGroup As GPriceGroup, ByVal WithLayer As Boolean, ByRef result As SalesService.IdentificationValidationEnum) As GSDControl.ValidationView
        ' NoErrCreated and longMessage start in the failed "No contractor found" state and change
        ' only when a response arrives or the ticket needs no check. An empty contractor list, or
        ' no matching catalogue, therefore returns False with that message.
        Dim NoErrCreated As Boolean = False
        Dim longMessage As String = "No contractor found"
        ' For a PLASTIC_JCOP_11 chip checked without layers and outside coder read-only mode,
        ' ticket and price group are cleared. The loop below then tries every contractor and sends
        ' no product or category.
        If Not GGlobal.GGSDC.CommonConfig.ReadOnlyModeForCoder AndAlso Not WithLayer AndAlso DataCarrier.Descriptor.ChipId = RFDataCarrierDescriptor.EChipId.PLASTIC_JCOP_11 Then
            ' Godfather encoding: validate only the user 
            ticket = Nothing
            priceGroup = Nothing
        End If

        Try
            ' Remote validation happens only for a missing ticket or a controlled product; any
            ' other product type is accepted at once as OK.
            If ticket Is Nothing OrElse GDataProxy.GetProductObjectType(ticket) = ProductObjectTypeEnum.ControlledProduct Then
                Dim CatalogId As String = ""
                If Not ticket Is Nothing Then
                    CatalogId = GetContractorCatalogueIdFromExternalRef(ticket.ExternalRef.Value)
                End If
                For Each catalogue As GContractorCatalogue In GDataProxy.GetContractors(companyCode)
                    ' With both ticket and price group present, only the catalogue whose CatalogId
                    ' equals the ticket's catalogue id is asked; otherwise every contractor is
                    ' tried in turn.
                    If ticket Is Nothing OrElse priceGroup Is Nothing OrElse catalogue.CatalogId.Value = CatalogId Then
                        Dim identificationRequest As SalesService.ValidateIdentificationRequest = Nothing
                        ' Without layers only the chip descriptor is sent. With layers the whole
                        ' carrier, including its layers and card flags, is converted by
                        ' GetDataCarrier.
                        If Not WithLayer Then
                            identificationRequest = GetValidateIdentificationRequest(catalogue.ContractorId.Value, GMPermission.GetSalesServiceDataCarrierDescriptor(DataCarrier.Descriptor), ticket, priceGroup)
                        Else
                            identificationRequest = GetValidateIdentificationRequest(catalogue.ContractorId.Value, DataCarrier, ticket, priceGroup)
                        End If
                        Dim response = ValidateIdentification(identificationRequest)
                        ' result keeps the latest response, and getting any response counts as
                        ' success for the returned view even if the result is not OK. The loop
                        ' stops at the first result that converts to True, meaning a non-zero enum
                        ' value.
                        result = response.ValidationResult
                        NoErrCreated = True
                        longMessage = String.Empty
                        If result Then Exit For
                    End If
                Next
            Else
                NoErrCreated = True
                longMessage = String.Empty
                result = SalesService.IdentificationValidationEnum.OK
            End If
        Catch ex As Exception
            ' An exception from any contractor ends the whole loop and returns False with the
            ' exception message; result keeps whatever the last completed response set, if any.
            GGlobal.LogFile.Log(TraceLevel.Error, ex.ToString)
            NoErrCreated = False
            longMessage = ex.Message
        End Try
        Return New GSDControl.ValidationView(NoErrCreated, longMessage)
    End Function

    Private Function ValidateIdentification(ByVal request As SalesService.ValidateIdentificationRequest) As SalesService.ValidateIdentificationResponse
        ' A fresh SalesService proxy with the default timeout is built for each validation call.
        Dim ws As SalesService.TorvozoSalesServicev16 = GetSalesService()
        Return ws.ValidateIdentification(request)
    End Function

    Private Function GetValidateIdentificationRequest(ByVal contractorId As String, ByVal datacarrier As RFDataCarrier, ByVal ticket As GTicket, ByVal priceGroup As GPriceGroup) As SalesService.ValidateIdentificationRequest
        Dim request As New SalesService.ValidateIdentificationRequest
        ' The full carrier, layers included, is converted first; the product fields are filled
        ' only when both ticket and price group are given.
        Dim dataCarrierObject = GetDataCarrier(datacarrier)

        With request
            .ContractorId = contractorId
            .Item = dataCarrierObject
            If Not ticket Is Nothing And Not priceGroup Is Nothing Then
                ' Add as a product on permission the ticket's product and consumer category
                Dim customerType As GData.GCustomerType = GData.GDataProxy.GetCustomerType(GBasic.GGBasic.FormatId(ticket.CustomerType_CompanyCode, ticket.CustomerType_Code))
                ' The customer type is looked up by the ticket's customer-type company and code.
                ' Each id passes through GetIdFromExternalRef, so an "Artificial" ref leaves its
                ' field Nothing.
                .ProductId = GetIdFromExternalRef(ticket.ExternalRef.Value)
                .ConsumerCategoryId = GetIdFromExternalRef(customerType.ExternalRef.Value)
                .PriceCategoryId = GetIdFromExternalRef(priceGroup.ExternalRef.Value)
            End If
        End With
        Return request
    End Function
    Private Function GetValidateIdentificationRequest(ByVal contractorId As String, ByVal identification As SalesService.Identification, ByVal ticket As GTicket, ByVal priceGroup As GPriceGroup) As SalesService.ValidateIdentificationRequest
        Dim request As New SalesService.ValidateIdentificationRequest
        ' Add as a product on permission the ticket's product and consumer category    
        With request
            .ContractorId = contractorId
            ' Same request as the other overload, except that Item is an identification already
            ' built by the caller rather than a converted carrier.
            .Item = identification
            If Not ticket Is Nothing And Not priceGroup Is Nothing Then
                Dim customerType As GData.GCustomerType = GData.GDataProxy.GetCustomerType(GBasic.GGBasic.FormatId(ticket.CustomerType_CompanyCode, ticket.CustomerType_Code))
                .ProductId = GetIdFromExternalRef(ticket.ExternalRef.Value)
                .ConsumerCategoryId = GetIdFromExternalRef(customerType.ExternalRef.Value)
                .PriceCategoryId = GetIdFromExternalRef(priceGroup.ExternalRef.Value)
            End If
        End With
        Return request
    End Function

    Private Shared Function GetDataCarrier(ByVal dc As RFDataCarrier) As SalesService.DataCarrier
        Dim carrier As New SalesService.DataCarrier
        Dim cardLayers As New List(Of SalesService.RFCardLayer)

        ' Every layer is converted in order; an empty layer list is sent as Nothing rather than as
        ' an empty array.
        For Each layer As RFLayer In dc.Layers
            cardLayers.Add(TransformG7LayerToDTALayer(layer))
        Next

        With carrier
            .Identification = GMPermission.GetSalesServiceDataCarrierDescriptor(dc.Descriptor)
            ' TransactionCountSpecified False keeps the transaction count out of the request,
            ' following the ...Specified convention of XML-serialized proxies.
            .TransactionCountSpecified = False
            If cardLayers.Count = 0 Then
                .Layers = Nothing
            Else
                .Layers = cardLayers.ToArray()
            End If

            'Cardflags
            If Not GGlobal.GGSDC.CommonConfig.ReadOnlyModeForCoder AndAlso _
                dc.Descriptor.ChipId = RFDataCarrierDescriptor.EChipId.PLASTIC_JCOP_11 AndAlso _
                Not dc.Descriptor.ChipFlags Is Nothing Then
                ' Card flags are decoded only for PLASTIC_JCOP_11 chips that have ChipFlags,
                ' outside coder read-only mode. For other carriers Structure, ThermalType,
                ' CardFlags and Manufacturer keep their defaults.
                Dim cf As DataCarrierInfo = DataCarrierInfo.ParseCardFlags(dc.Descriptor.ChipFlags)

                ' Each mapper also sets its ...Specified flag through ByRef, so an unmapped
                ' structure or thermal type is marked as not specified instead of sent.
                .Structure = GetFlexSpaceStructure(cf, .StructureSpecified)
                .ThermalType = GetFlexSpaceThermalType(cf, .ThermalTypeSpecified)
                .CardFlags = GetFlexSpaceCardFlags(cf)
                If Not cf.Manufacturer Is Nothing Then
                    ' The manufacturer code is sent as the decimal text of its integer value.
                    .Manufacturer = CInt(cf.Manufacturer.Code).ToString
                End If
            End If
        End With
        Return carrier
    End Function

    Private Shared Function TransformG7LayerToDTALayer(ByVal layer As RFLayer) As SalesService.RFCardLayer
        Dim cardLayer As New SalesService.RFCardLayer
        With cardLayer
            .ApplicationNumber = layer.ApplicationNumber
            .CompanyNumber = layer.CompanyNumber
            .Data = layer.Data
            .DataBitCount = layer.DataBitCount
            .DataContainsDateInfo = layer.DataContainsExpiryDateInfo
            ' Expiry date set as UTC date time with 00:00 as time
            .ExpiryDate = New DateTime(layer.ExpiryDate.Year, layer.ExpiryDate.Month, layer.ExpiryDate.Day, 0, 0, 0, DateTimeKind.Utc)
            .Invalidated = layer.Invalidated
            ' Always read layers here
            .LayerAction = SalesService.LayerActionEnum.Read
            .LayerNumber = layer.LayerNumber
            ' ShadowDataBitCount is marked unspecified, while VarDataBitCount is always marked
            ' specified, so the variable-data bit count is sent even when it is zero.
            .ShadowDataBitCountSpecified = False
            .VarData = layer.VarData
            .VarDataBitCount = layer.VarDataBitCount
            .VarDataBitCountSpecified = True
        End With
        Return cardLayer
    End Function

    Private Shared Function GetFlexSpaceThermalType(ByVal cf As DataCarrierInfo, ByRef ThermalTypeSpecified As Boolean) As SalesService.FlexSpaceThermalTypeEnum
        ' The flag is set True first and cleared only in Case Else. The function then ends without
        ' Return, yielding the enum's default value, which the False flag tells the serializer to
        ' leave out.
        ThermalTypeSpecified = True
        Select Case cf.ThermalType
            Case ThermalType.NotPrintable
                Return SalesService.FlexSpaceThermalTypeEnum.NotPrintable
            Case ThermalType.OneTimePrintableFullSize
                Return SalesService.FlexSpaceThermalTypeEnum.OneTimePrintableFullSize
            Case ThermalType.OneTimePrintablePartialSize
                Return SalesService.FlexSpaceThermalTypeEnum.OneTimePrintablePartialSize
            Case ThermalType.ThermoReWriteFullSize
                Return SalesService.FlexSpaceThermalTypeEnum.ThermoReWriteFullSize
            Case ThermalType.ThermoReWritePartialSize
                Return SalesService.FlexSpaceThermalTypeEnum.ThermoReWritePartialSize
            Case ThermalType.ThermoReWriteStripe
                Return SalesService.FlexSpaceThermalTypeEnum.ThermoReWriteStripe
            Case Else
                ThermalTypeSpecified = False
        End Select
    End Function

    Private Shared Function GetFlexSpaceStructure(ByVal cf As DataCarrierInfo, ByRef StructureSpecified As Boolean) As SalesService.FlexSpaceStructureEnum
        ' Same pattern as the thermal-type mapper: an unknown structure returns the enum default
        ' with StructureSpecified False.
        StructureSpecified = True
        Select Case cf.Structure
            Case [Structure].IsoId1Laminated
                Return SalesService.FlexSpaceStructureEnum.IsoId1Laminated
            Case [Structure].IsoId1Paper
                Return SalesService.FlexSpaceStructureEnum.IsoId1Paper
            Case [Structure].IsoId1Plastics
                Return SalesService.FlexSpaceStructureEnum.IsoId1Plastics
            Case [Structure].KeyRing
                Return SalesService.FlexSpaceStructureEnum.KeyRing
            Case [Structure].KeyWrist
                Return SalesService.FlexSpaceStructureEnum.KeyWrist
            Case Else
                StructureSpecified = False
        End Select
    End Function

    Private Shared Function GetFlexSpaceCardFlags(ByVal cf As DataCarrierInfo) As SalesService.FlexSpaceCardFlagsEnum()
        'DtaNumberPrintedOn = &H20
        'HybridCard = &H40
        'NotPrintable = &H80
        'WebShopUsageOnly = &H10
        Dim cardFlags As New List(Of SalesService.FlexSpaceCardFlagsEnum)
        ' Each info flag is tested on its own, so several can be sent together. For example,
        ' WebShopUsageOnly plus HybridCard gives an array of those two, in this test order.
        If (cf.InfoFlags And InfoFlags.WebShopUsageOnly) = InfoFlags.WebShopUsageOnly Then cardFlags.Add(SalesService.FlexSpaceCardFlagsEnum.WebShopUsageOnly)
        If (cf.InfoFlags And InfoFlags.NotPrintable) = InfoFlags.NotPrintable Then cardFlags.Add(SalesService.FlexSpaceCardFlagsEnum.NotPrintable)
        If (cf.InfoFlags And InfoFlags.HybridCard) = InfoFlags.HybridCard Then cardFlags.Add(SalesService.FlexSpaceCardFlagsEnum.HybridCard)
        If (cf.InfoFlags And InfoFlags.DtaNumberPrintedOn) = InfoFlags.DtaNumberPrintedOn Then cardFlags.Add(SalesService.FlexSpaceCardFlagsEnum.DtaNumberPrintedOn)
        ' No flag set returns Nothing, not an empty array, matching how GetDataCarrier sends a
        ' carrier with no layers.
        If cardFlags.Count = 0 Then Return Nothing
        Return cardFlags.ToArray()
    End Function

    Private Shared Function GetDataCarrierDescriptor(ByVal datacarrier As GSDControl.DataCarrierIdView) As SalesService.Identification
        ' In coder read-only mode the serial number is parsed as a generic identification (type
        ' plus identificator). Otherwise a chip descriptor is built with the chip type as decimal
        ' text, the serial number and the Luhn number.
        If GGlobal.GGSDC.CommonConfig.ReadOnlyModeForCoder Then
            Dim gi As New SalesService.GenericIdentification()
            Dim code As New GSDControl.GenericIdentification(datacarrier.SerialNumber)
            gi.Type = code.Type
            gi.Identificator = code.Identificator
            Return gi
        Else
            Return New SalesService.DataCarrierDescriptor() With {.ChipId = CInt(datacarrier.ChipType).ToString, .SerialNumber = datacarrier.SerialNumber, .LuhnNumber = datacarrier.LuhnNumber}
        End If
    End Function

    Public Function GetReservation(ByVal CompanyCode As String, ByVal reservationNumber As String, ByVal isVoucher As Boolean) As GOrder
        Dim reservation As New GOrder
        ' Voucher numbers skip the format check. A confirmation number that fails
        ' checkConfimationNumber returns at once with ErrInvalidConfirmationNumber and no service
        ' call.
        If Not isVoucher AndAlso Not checkConfimationNumber(reservationNumber) Then
            reservation.ErrorCode = GetOrderError.ErrInvalidConfirmationNumber
            GGlobal.LogFile.Trace.Print(TraceLevel.Warning, "GetReservation {0} voucher={1} => {2}", reservationNumber, isVoucher, reservation.ErrorCode)
            Return reservation
        End If

        ' When no reserved order matches, a second lookup of ordinary orders tells an unknown
        ' number (ErrNoExist) apart from one whose order was already produced
        ' (ErrAlreadyProduced).
        Dim response As SalesService.GetReservedOrdersResponse = GMPermission.GetReservedOrderByConfirmationOrVoucher(reservationNumber, isVoucher)
        If response Is Nothing OrElse response.OrderList Is Nothing OrElse response.OrderList.Length = 0 Then
            Dim responseGetOrders As SalesService.GetOrdersResponse = GMPermission.GetOrders(reservationNumber, isVoucher)
            If responseGetOrders Is Nothing OrElse responseGetOrders.OrderList Is Nothing OrElse responseGetOrders.OrderList.Length = 0 Then
                reservation.ErrorCode = GetOrderError.ErrNoExist
            Else
                reservation.ErrorCode = GetOrderError.ErrAlreadyProduced
            End If
        Else
            'The response should always contains only one element. Even so, in case of several results,
            'select the first one
            If response.OrderList.Length > 1 Then
                reservation.ErrorCode = GetOrderError.ErrCanceled
            End If

            ' GMPermission.CheckOrder sets the final error code. An empty reserved order is
            ' committed straight away with this GOrder, and only Success fills the GOrder with the
            ' order data.
            reservation.ErrorCode = GMPermission.CheckOrder(CompanyCode, response.OrderList(0))
            If reservation.ErrorCode = GetOrderError.ErrEmptyReservedOrder Then
                CommitReservedOrder(reservation)
            ElseIf reservation.ErrorCode = GetOrderError.Success Then
                reservation.Init(CompanyCode, response.OrderList(0))
            End If
        End If

        ' Every path after the format check logs its outcome at Info level before returning the
        ' GOrder.
        GGlobal.LogFile.Trace.Print(TraceLevel.Info, "GetReservation {0} voucher={1} => {2}", reservationNumber, isVoucher, reservation.ErrorCode)
        Return reservation
    End Function

    Public Function CommitReservedOrder(ByVal Order As GOrder) As ValidationView
        Return GMPermission.CommitReservedOrder(Order)
    End Function

    Public Function UpdateBarcodeId(ByVal Order As GOrder) As ValidationView
        Return GMPermission.UpdateReservedOrder(Order)
    End Function

    Private Function IsReservedOrder(ByVal request As GRequest) As Boolean
        ' A request counts as reserved when at least one ticket code has a TicketItem with a
        ' non-empty Id; no ticket codes at all means not reserved.
        If request.RTicketsCodes Is Nothing OrElse request.RTicketsCodes.Count = 0 Then
            Return False
        End If
        For Each ticketCode As GRTicketCode In request.RTicketsCodes
            If Not ticketCode.TicketItem Is Nothing AndAlso Not String.IsNullOrEmpty(ticketCode.TicketItem.Id) Then
                Return True
            End If
        Next
        Return False
    End Function

    Private Function checkConfimationNumber(ByVal ConfirmationNumber As String) As Boolean
        If String.IsNullOrEmpty(ConfirmationNumber) Then
            Return False
        End If

        ' Two shapes are accepted: three dash-separated groups of 5, 5 and 4 characters, such as
        ' "ABCDE-FGHIJ-KLMN", or 8 characters with no dash, such as "12345678". "ABCDE-FGHIJ"
        ' fails on the group count.
        If ConfirmationNumber.Contains("-") Then
            Dim t() As String = ConfirmationNumber.Split("-"c)
            If t.Length <> 3 Then
                Return False
            End If
            ' Format XXXXX-YYYYY-ZZZZ
            Return (t(0).Length = 5 And t(1).Length = 5 And t(2).Length = 4)
        End If
        Return (ConfirmationNumber.Length = 8)
    End Function

    Public Function GetNotification() As SalesMessageService.Notification()
        ' The stored last-call record provides the start time; without it, no request is made and
        ' Nothing is returned.
        Dim NotificationLC As DALTALIN.GNotificationLastCall = GDataProxy.GetNotificationConfig
        If NotificationLC Is Nothing Then
            Return Nothing
        End If
        Dim d As Date = NotificationLC.LastCall
        Dim notifications() As SalesMessageService.Notification = GetNotification(d)
        ' LastCall advances only when the fetch did not fail. An empty array still moves it
        ' forward, while Nothing from an exception leaves it so the same period is asked again.
        ' The new value is taken after the call returns.
        If Not notifications Is Nothing Then
            NotificationLC.LastCall = Now
            NotificationLC.Update()
        End If
        Return notifications
    End Function

    Public Function GetNotification(ByVal LastCallDate As Date) As SalesMessageService.Notification()
        ' An Unspecified value holds the stored local time, so it is marked as Local without
        ' shifting. For example, a stored 10:00 stays 10:00 on a machine at UTC+1.
        If LastCallDate.Kind = DateTimeKind.Unspecified Then
            LastCallDate = DateTime.SpecifyKind(LastCallDate, DateTimeKind.Local)
        End If
        Dim notificationsRequest As New SalesMessageService.GetNotificationsRequest
        ' Notifications are requested from the last call time onward, through a message-service
        ' proxy with the default timeout.
        notificationsRequest.TimeStamp = LastCallDate
        Try
            Dim notifications() As SalesMessageService.Notification = GetSalesMessageService().GetNotifications(notificationsRequest)
            If notifications Is Nothing Then
                ' A Nothing reply is turned into an empty array so the caller can tell "nothing
                ' new" apart from a failure, which returns Nothing.
                Return New SalesMessageService.Notification() {}
            End If
            Return notifications
        Catch ex As Exception
            GGlobal.LogFile.Log(TraceLevel.Error, ex.ToString)
            ' The error is also recorded in GGlobal.GB.Error with this class and method name, and
            ' then Nothing is returned.
            GGlobal.GB.Error.InitWithString(ex.Message, GBasic.GDeclaration.EErrorLevel.NoError, Me.GetType.ToString, MethodBase.GetCurrentMethod.Name, "", "", 0, "")
            Return Nothing
        End Try
    End Function

    Public Overrides Function AllowOnCardCompatibility() As Boolean
        Return GDataProxy.GetConfig.UseOCC
    End Function

    Public Shared Function GetPointOfSaleByName(ByVal posName As String) As SalesConfigurationService.PointOfSale
        ' Fetches all points of sale and returns the first active one whose name matches
        ' case-insensitively under the invariant culture. It returns Nothing when the service
        ' sends none or when no active match exists.
        Dim pointOfSales() As SalesConfigurationService.PointOfSale = GetSalesConfigurationService().GetPointOfSales(New SalesConfigurationService.GetPointOfSalesRequest)
        If pointOfSales Is Nothing Then Return Nothing
        For Each pos As SalesConfigurationService.PointOfSale In pointOfSales
            If pos.Active And pos.Name.Equals(posName, StringComparison.InvariantCultureIgnoreCase) Then
                Return pos
            End If
        Next
        Return Nothing
    End Function

    Public Shared Function GetDefaultElectronicPaymentType() As PaymentConfigurationService.PaymentType
        Dim config = GDataProxy.GetConfig
        ' Unlike the service factories, a missing configuration yields Nothing here instead of an
        ' exception.
        If config Is Nothing Then
            Return Nothing
        End If

        Dim typesRequest As New PaymentConfigurationService.GetPaymentTypesRequest()
        ' The service is asked for active payment types of this tenant only; the
        ' electronic-and-default test is then applied locally.
        typesRequest.SearchCriteria = New PaymentConfigurationService.PaymentTypesSearchCriteria() With {.ActiveFilterEnum = PaymentConfigurationService.ActiveFilterEnum.Active, _
                                                                                       .ActiveFilterEnumSpecified = True, _
                                                                                       .TenantName = config.ShortName}
        Dim paymentTypes() As PaymentConfigurationService.PaymentType = GetPaymentConfigurationService().GetPaymentTypes(typesRequest)
        If paymentTypes Is Nothing Then Return Nothing
        'Return the first account found
        For Each candidate As PaymentConfigurationService.PaymentType In paymentTypes
            ' The first payment type that is both Electronic and Default is returned; any later
            ' match is ignored.
            If candidate.Type = PaymentConfigurationService.PaymentTypeEnum.Electronic And candidate.Default Then
                Return candidate
            End If
        Next
        Return Nothing
    End Function

End Class
