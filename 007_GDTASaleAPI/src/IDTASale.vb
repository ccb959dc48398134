' Declares the sale contract that SaleManager implements, plus the barcode symbologies a data
' carrier can have. Each operation takes the access-control communication settings first. Writing
' operations return a ValidationView, the two read operations also return permission views through
' ByRef arguments, and the location check returns a status list.
Imports GBasic
Imports GDevice
Imports GHandShake
''' <summary>
''' Only QR_Code changes behavior in SaleManager.MakeCoding; Undefined and Interleaved_2Of5 both
''' fall through to coding from the chip ID.
''' </summary>
Public Enum SymbologyEnum
    Undefined
    Interleaved_2Of5
    QR_Code
End Enum

#Region "InterfaceIDTASale"
Public Interface IDTASale
    Function BookOrderItem(ByVal AccessControlCommunicationData As AccessControlCommunicationView, ByVal OrderItem As OrderItemView) As ValidationView
    Function CancelOrderItem(ByVal AccessControlCommunicationData As AccessControlCommunicationView, ByVal OrderItem As OrderItemView) As ValidationView
    Function ValidateCancelOrderItem(ByVal AccessControlCommunicationData As AccessControlCommunicationView, ByVal OrderItem As OrderItemView) As ValidationView
    Function BlockDataCarrier(ByVal AccessControlCommunicationData As AccessControlCommunicationView, ByVal DatacarrierId As DataCarrierIdView, ByVal StartDate As Date, ByVal EndDate As Date, ByVal Message As String) As ValidationView
    Function CheckOnlineDTALocations(ByVal AccessControlCommunicationData As AccessControlCommunicationView) As List(Of LocationStatusView)
    Function BlockPermission(ByVal AccessControlCommunicationData As AccessControlCommunicationView, ByVal DatacarrierId As DataCarrierIdView, ByVal PermissionId As String, ByVal StartDate As Date, ByVal EndDate As Date, ByVal Message As String) As ValidationView
    Function UnblockPermission(ByVal AccessControlCommunicationData As AccessControlCommunicationView, ByVal DatacarrierId As DataCarrierIdView, ByVal PermissionId As String) As ValidationView
    Function UnblockDataCarrier(ByVal AccessControlCommunicationData As AccessControlCommunicationView, ByVal DatacarrierId As DataCarrierIdView) As ValidationView
    ''' <summary>
    ''' PermissionWithRides is ByRef because the implementation assigns a new view on a match; it
    ''' keeps the caller's value when nothing matches.
    ''' </summary>
    Function GetPermission(ByVal AccessControlCommunicationData As AccessControlCommunicationView, ByVal DatacarrierId As DataCarrierIdView, ByVal PermissionId As String, ByRef PermissionWithRides As PermissionView) As ValidationView
    Function GetPermissions(ByVal AccessControlCommunicationData As AccessControlCommunicationView, ByVal DatacarrierId As DataCarrierIdView, ByVal StartDate As GBDate, ByVal EndDate As GBDate, ByVal OnlyValidOnes As Boolean, ByRef ColPermissionWithRides As List(Of PermissionView)) As ValidationView
End Interface
#End Region
