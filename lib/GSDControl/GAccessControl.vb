''' <summary>
''' The access-control provider of the program (DTA or ticket control). The host sets the one in
''' use as CurrentAccessControl; the rest of the program calls it there.
''' </summary>
Public MustInherit Class GAccessControl
    ''' <summary>
    ''' Each provider keeps its type in m_AccessControlType, and CurrentAccessControlType reads it
    ''' from the current provider.
    ''' </summary>
    Public Enum AccessControlTypeEnum
        DTA
        TicketControl
    End Enum

    ''' <summary>
    ''' These are the values EncodingMode returns, and each subclass makes the choice.
    ''' </summary>
    Public Enum EncodingModeEnum
        Layers
        BarCodeCard
        AC_Barcode
        Keycard
    End Enum

    ''' <summary>
    ''' The flags combine by Or, so a provider with creation and cancel reports 2 Or 8 = 10, which
    ''' HasFeature then tests.
    ''' </summary>
    <Flags>
    Public Enum AccessControlFeaturesEnum
        BarcodePermissions = 1
        CreateBarcodePermissions = 2
        AddBarcodePermissions = 4
        CancelBarcodePermissions = 8
        BlocListBarcodePermissions = 16
    End Enum

    ''' <summary>
    ''' The subclass sets this, since nothing in this class assigns it.
    ''' </summary>
    Protected m_AccessControlType As AccessControlTypeEnum

    ''' <summary>
    ''' One value is shared by the whole process; GGSDControl.Init returns True without initialising
    ''' while it is Nothing.
    ''' </summary>
    Public Shared Property CurrentAccessControl As GAccessControl

    Public Shared ReadOnly Property CurrentAccessControlType As AccessControlTypeEnum
        Get
            ' This reads through CurrentAccessControl, so it throws NullReferenceException until
            ' the host has set a provider.
            Return CurrentAccessControl.m_AccessControlType
        End Get
    End Property

    ''' <summary>The AccessControlFeaturesEnum flags this provider supports.</summary>
    Public Function HasFeature(ByVal feature As AccessControlFeaturesEnum) As Boolean
        ' Every bit asked for must be present. With features 10, asking for 2 gives 10 And 2 = 2,
        ' which is True; asking for 3 gives 2, not 3, which is False. Asking for 0 is always True.
        Return (GetAccessControlFeatures() And feature) = feature
    End Function

    ''' <summary>
    ''' GGSDControl.Init calls this on the current provider and returns its result.
    ''' </summary>
    Public MustOverride Function Init() As Boolean

    Public MustOverride Function ConnectDB() As Boolean

    Public MustOverride Sub DisconnectDB()

    ''' <summary>
    ''' This is an Integer mask of AccessControlFeaturesEnum bits, read only through HasFeature.
    ''' </summary>
    Protected MustOverride Function GetAccessControlFeatures() As Integer

    Public MustOverride Function Connect(ByVal CompanyCode As String) As GSDControl.ValidationView

    Public MustOverride Function Disconnect(ByVal CompanyCode As String) As GSDControl.ValidationView

    Public MustOverride Function CheckOnlineServer(ByVal CompanyCode As String) As GSDControl.ValidationView

    Public MustOverride Function CountPendingPermissions(ByVal CompanyCode As String) As Integer

    Public MustOverride Function EncodingMode() As GSDControl.GAccessControl.EncodingModeEnum

    ''' <summary>
    ''' The writer is taken as IDataCarrierUpdater, so any implementation such as BLLDevice can
    ''' receive the card; the answer carries the written flag and the thermal-erase flag.
    ''' </summary>
    Public MustOverride Function EncodeKeycard(ByVal BLLDevice As GKDLibCS.IDataCarrierUpdater, ByVal dc As GKDLibCS.RFDataCarrier, ByVal Request As GDevice.GRequest, ByVal AutoRecycle As Boolean, ByVal DeleteExpiredLevels As Boolean, ByVal IsBatch As Boolean) As GSDControl.EncodeKeycardResponseView

    Public MustOverride Function GetKeycardPermissions(ByVal CompanyCode As String, ByVal DataCarrier As GKDLibCS.RFDataCarrier) As GSDControl.PermissionResponseView

    ''' <summary>
    ''' SerialNumber is ByRef, so the provider can hand back a card id for the barcode.
    ''' </summary>
    Public MustOverride Function GetBarCodePermissions(ByVal CompanyCode As String, ByVal BarCodeData As String, ByRef SerialNumber As GSDControl.DataCarrierIdView) As GSDControl.PermissionResponseView

    Public MustOverride Function BlockDataCarrier(ByVal CompanyCode As String, ByVal SerialNumber As GSDControl.DataCarrierIdView, ByVal StartDate As Date, ByVal EndDate As Date, ByVal message As String) As GSDControl.ValidationView

    Public MustOverride Function BlockPermissions(ByVal CompanyCode As String, ByVal Permissions As GSDControl.GPermissionCollection, ByVal StartDate As Date, ByVal EndDate As Date, ByVal message As String) As GSDControl.ValidationView

    Public MustOverride Function IsDataCarrierBlocked(ByVal CompanyCode As String, ByVal DatacarrierId As GSDControl.DataCarrierIdView) As GSDControl.DataCarrierStatusEnum

    Public MustOverride Function GetBlockingMessage(ByVal CompanyCode As String, ByVal DatacarrierId As GSDControl.DataCarrierIdView) As String

    Public MustOverride Function UnblockDataCarrier(ByVal CompanyCode As String, ByVal DatacarrierId As GSDControl.DataCarrierIdView) As GSDControl.ValidationView

    Public MustOverride Function UnblockPermission(ByVal CompanyCode As String, ByVal DatacarrierId As GSDControl.DataCarrierIdView, ByVal PermissionId As String) As GSDControl.ValidationView

    Public MustOverride Function CancelPermission(ByVal CompanyCode As String, ByVal Permission As GSDControl.PermissionView) As GSDControl.ValidationView

    Public MustOverride Function CancelPermissionById(ByVal CompanyCode As String, ByVal DataCarrier As GSDControl.DataCarrierIdView, ByVal PermissionId As String, ByVal EndDate As Date) As GSDControl.ValidationView

    Public MustOverride Function GetG7PermissionId(ByVal DTAReservationId As GSDControl.DTAReservationIdView, ByVal AccessControlReservationId As String) As GSDControl.G7PermissionIdView

    ''' <summary>
    ''' The cash desk code and ticket number come back through the ByRef arguments, and the subclass
    ''' defines how the id is split.
    ''' </summary>
    Public MustOverride Sub DecodePermissionId(ByVal PermissionId As String, ByRef CashDeskCode As Integer, ByRef TicketNumber As Integer)

    Public MustOverride Function GetPermissions(ByVal CompanyCode As String, ByVal DatacarrierId As String) As GSDControl.PermissionResponseView

    ''' <summary>
    ''' Unlike EncodeKeycard, this takes the concrete BLLDevice rather than the interface, as do
    ''' DeletePermissionOnDataCarrier and RecycleDataCarrier.
    ''' </summary>
    Public MustOverride Function CancelKeycard(ByVal BLLDevice As GKDLibCS.BLLDevice, ByVal dc As GKDLibCS.RFDataCarrier, ByVal Request As GDevice.GRequest) As Boolean

    ''' <summary>
    ''' The view pairs a status with the barcode field and its text for the printer.
    ''' </summary>
    Public MustOverride Function CreateBarcodePermissions(ByVal request As GDevice.GRequest) As GSDControl.CreateBarcodePermissionsView

    ''' <summary>
    ''' This returns only a status, with no printable field as CreateBarcodePermissions gives.
    ''' </summary>
    Public MustOverride Function AddBarcodePermissions(ByVal request As GDevice.GRequest, ByVal barcodeData As String) As GSDControl.CreateBarcodePermissionsStatusEnum

    Public MustOverride Function DeletePermissionOnDataCarrier(ByVal companyCode As String, ByVal bllDevice As GKDLibCS.BLLDevice, ByVal directory As GKDLibCS.Directory, ByVal permission As GSDControl.PermissionView) As ValidationView

    Public MustOverride Function RecycleDataCarrier(ByVal companyCode As String, ByVal bllDevice As GKDLibCS.BLLDevice, ByVal directory As GKDLibCS.Directory) As ValidationView

    Public MustOverride Function RevokePermission(ByVal PermissionId As String, ByVal Reason As String) As GSDControl.ValidationView

    Public MustOverride Function GetAccessControlProduct(ByVal Filter As GSDControl.GProductFilter) As GSDControl.GProductView

    Public MustOverride Function IsProductDeposit(ByVal Filter As GSDControl.GProductFilter) As Boolean

    Public MustOverride Function IsProductControlled(ByVal Filter As GSDControl.GProductFilter) As Boolean

    Public MustOverride Function GetDTALocations(ByVal CompanyCode As String) As GSDControl.GCollectionLocationView

    Public MustOverride Function GetEncodingProductProperties(ByVal SupportedChipIds() As Integer, ByVal Filter As GSDControl.GProductFilter) As GSDControl.GCollectionDTAProperty

    Public MustOverride Function GetProductDTAProperties(ByVal Filter As GSDControl.GProductFilter) As GSDControl.GCollectionDTAProperty

    Public MustOverride Function CheckDTAProductConfiguration(ByVal CompanyCode As String, ByVal ProductFilter As GSDControl.GProductFilter, ByVal ClientId As Integer) As GSDControl.ValidationView

    Public MustOverride Function GetDTACatalogId(ByVal DefaultValue As String) As String

    Public MustOverride Function GetDTAContractorId(ByVal CompanyCode As String) As String

    ''' <summary>
    ''' EmitterId and CashDeskId come back through ByRef alongside the returned ValidationView.
    ''' </summary>
    Public MustOverride Function GetDTACashDeskId(ByVal DTAClientId As String, ByRef EmitterId As String, ByRef CashDeskId As Integer) As GSDControl.ValidationView

    Public MustOverride Function GetWebCashDeskConfig(ByVal EmitterId As String, ByVal ClienId As String, ByVal TicketSellerId As String, ByRef TicketSellerName As String) As GSDControl.ValidationView

    ''' <summary>
    ''' The rides come back in a GCollectionGRideView, a List whose keyed Add ignores the key and
    ''' the position arguments.
    ''' </summary>
    Public MustOverride Function GetRideForInvoicing(ByVal CompanyCode As String, ByVal StartDate As Date, ByVal EndDate As Date, ByVal Mode As GSDControl.IRide.RideForInvoicingModeEnum, ByVal RideFilters As GSDControl.GCollectionGRideFilter) As GSDControl.GCollectionGRideView

    Public MustOverride Function GetRideHistory(ByVal CompanyCode As String, ByVal StartDate As Date, ByVal EndDate As Date, ByVal RideFilter As GSDControl.GRideFilter, ByVal IncludeErroneous As Boolean) As GSDControl.GCollectionGRideView

    ''' <summary>
    ''' CounterTypeEnum has only All, so that is the one value flags can take by name.
    ''' </summary>
    Public MustOverride Function GetCounters(ByVal CompanyCode As String, ByVal flags As GSDControl.CounterTypeEnum) As GSDControl.CounterView()

    Public MustOverride Function AllowOnCardCompatibility() As Boolean
End Class
