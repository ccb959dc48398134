' Reads, creates, cancels, blocks, unblocks and recycles access permissions for keycards,
' identifiers and barcodes. It does this by turning the device model (RFDataCarrier, RFLayer,
' DataCarrierIdView, GRequest) into calls to a remote permission service and a remote sales
' service. Read paths ask the permission service contractor by contractor, collect
' DTAPermissionView objects keyed by permission serial number, then complete or drop them from
' matching sales orders. Encode paths clean old layers, create a permission per controlled ticket,
' apply the returned layer actions to the carrier and write it, revoking the permission on a
' failed write. The ReadOnlyModeForCoder setting switches identifications between generic
' identifications and chip descriptors throughout.
Imports GKDLibCS
Imports GSDControl
Imports GBasic
Imports GBasicCS
Imports GData
Imports GDevice

''' <summary>
''' Holds only Shared members. The private constructor keeps it from being instantiated, so the only
''' state it keeps is the Shared NotImplementedContractor dictionary; everything else lives in the
''' objects that callers pass in.
''' </summary>
Public Class GMPermission

    ''' <summary>
    ''' Search criteria for sales orders and the ticket items inside them. The contractor scopes
    ''' both the service query in GetGetOrdersRequest and the catalogue check in
    ''' IsOrderItemMatchFilter. When a permission serial number is given, it alone decides
    ''' ticket-item matching and the identification only narrows the server-side query; otherwise
    ''' ticket items are matched by identification.
    ''' </summary>
    Private Class OrderFilter
        Public contractor As GContractorCatalogue
        Public identification As SalesService.Identification
        Public permissionSerialNumber As String
        Public permissionSerialNumberSpecified As Boolean

        ''' <summary>
        ''' Builds a filter without a serial number, so matching falls back to the identification.
        ''' When the identification is Nothing as well, IsOrderMatchFilter accepts every order the
        ''' service returns.
        ''' </summary>
        Public Sub New(ByVal contractor As GContractorCatalogue, ByVal identification As SalesService.Identification)
            Me.New(contractor, identification, "")
        End Sub
        Public Sub New(ByVal contractor As GContractorCatalogue, ByVal identification As SalesService.Identification, ByVal permissionSerialNumber As String)
            Me.contractor = contractor
            Me.identification = identification
            Me.permissionSerialNumber = permissionSerialNumber
            ' Both Nothing and "" count as not specified, so callers can pass an empty permission
            ' id and still get identification-based matching.
            permissionSerialNumberSpecified = (Not String.IsNullOrEmpty(permissionSerialNumber))
        End Sub

    End Class

    ''' <summary>
    ''' Date window for reserved-order searches in which each date carries its own Specified flag,
    ''' in the same style as the generated service requests: a date counts only after its setter has
    ''' run.
    ''' </summary>
    Friend Class ReservedOrderFilter
        Public contractor As GContractorCatalogue
        Public confirmationNumber As String
        Private _startDate As DateTime
        Private _startDateSpecified As Boolean
        Private _endDate As DateTime
        Private _endDateSpecified As Boolean

        ''' <summary>
        ''' Both dates start unspecified. Only the property setters turn the flags on, and nothing
        ''' turns them off again.
        ''' </summary>
        Public Sub New(ByVal contractor As GContractorCatalogue, ByVal confirmationnumber As String)
            Me.contractor = contractor
            Me.confirmationNumber = confirmationnumber
            _endDateSpecified = False
            _startDateSpecified = False
        End Sub

        Public ReadOnly Property startDateSpecified As Boolean
            Get
                Return _startDateSpecified
            End Get
        End Property

        Public ReadOnly Property endDateSpecified As Boolean
            Get
                Return _endDateSpecified
            End Get
        End Property

        Public Property startDate As DateTime
            Get
                Return _startDate
            End Get
            Set(ByVal value As DateTime)
                ' Assigning any value, including the default DateTime, marks the start date as
                ' specified.
                _startDate = value
                _startDateSpecified = True
            End Set
        End Property

        Public Property endDate As DateTime
            Get
                Return _endDate
            End Get
            Set(ByVal value As DateTime)
                ' Same rule as startDate: the flag follows the act of assigning, not the value
                ' assigned.
                _endDate = value
                _endDateSpecified = True
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Private, so the class is used only through its Shared members.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "Get permission workflow"

    ''' <summary>
    ''' Used as a set of contractor ids; the key and the value are the same id. RecycleDataCarrier
    ''' adds a contractor when the service reports that recycling is not supported for its
    ''' catalogue, and skips that contractor on every later call because the field is Shared and
    ''' lasts for the life of the process.
    ''' </summary>
    Private Shared NotImplementedContractor As New Dictionary(Of String, String)

    ''' <summary>
    ''' Reads all etickets from a keycard.
    ''' </summary>
    ''' <param name="companyCode">Company code</param>
    ''' <param name="dataCarrier">Keycard</param>
    ''' <returns>Eticket list (PermissionView)</returns>
    Public Shared Function GetKeycardPermissions(ByVal companyCode As String, ByVal dataCarrier As RFDataCarrier) As PermissionResponseView
        ' Any exception is logged and turned into a failed RequestStatus carrying the
        ' GetKCPermError message instead of propagating. The caller always receives a
        ' PermissionResponseView with a status set.
        Dim returnValue As New PermissionResponseView()
        logFile.LogSection("GetKeycardPermissions: Start")
        Try
            returnValue.Permissions = New GPermissionCollection()
            Dim permissionViews As New GGenericCollection(Of DTAPermissionView)()
            ' Built before the permission lookup because GetPermissionViewsFromOrders needs the
            ' sales-service form of the carrier identification. It is Nothing when the carrier has
            ' no descriptor.
            Dim descriptor As SalesService.Identification = GetSalesServiceDataCarrierDescriptor(dataCarrier.Descriptor)
            ' The mode flag chooses between two approaches. One sends a single permission-service
            ' query per contractor for the whole carrier with OnlyValidOnes set; the other sends
            ' per-layer queries that judge expiry locally.
            If (GDataProxy.IsProPOS) Then
                GetPermissionViewsProPOS(companyCode, dataCarrier, permissionViews)
            Else
                GetPermissionViewsFromLayers(companyCode, dataCarrier, permissionViews)
            End If
            ' Has to run after the permission step, because it only visits views already in the
            ' collection. It completes them with order data or removes those whose ticket item is
            ' canceled.
            GetPermissionViewsFromOrders(companyCode, descriptor, permissionViews)

            logFile.Log(TraceLevel.TRACE_VERBOSE, "Permissions found:" & permissionViews.Count)
            ' The count check keeps AddRange from being called with an empty array.
            If Not permissionViews Is Nothing AndAlso permissionViews.Count > 0 Then
                returnValue.Permissions.AddRange(permissionViews.ToArray)
            End If
            returnValue.RequestStatus = New ValidationView(True)
        Catch e As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, GGlobal.GetPermissionMessage(GGlobal.PermissionMessageEnum.GetKCPermError))
            logFile.Log(TraceLevel.TRACE_ERROR, e.ToString)
            returnValue.RequestStatus = New ValidationView(False, GGlobal.GetPermissionMessage(GGlobal.PermissionMessageEnum.GetKCPermError))
        End Try
        logFile.LogSection("GetKeycardPermissions: End")
        Return returnValue
    End Function

    ''' <summary>
    ''' Sends the whole carrier, all layers included, to each contractor in turn with OnlyValidOnes
    ''' True. Every returned permission with a non-blank serial number becomes a view. A failure for
    ''' one contractor is logged and the next contractor is still asked, so the result can mix
    ''' permissions from several contractors.
    ''' </summary>
    Private Shared Sub GetPermissionViewsProPOS(ByVal companyCode As String, ByVal dc As RFDataCarrier, ByRef result As GBasic.GGenericCollection(Of DTAPermissionView))
        For Each contractorId In GDataProxy.GetContractorsId(companyCode)
            ' Rebuilt for every contractor from the same RFDataCarrier, so each request carries
            ' the same identification and layers.
            Dim dataCarrier As PermissionService.DataCarrier = GetDataCarrier(dc)

            Dim req As New PermissionService.GetPermissionsRequest()
            req.ContractorId = contractorId
            req.DataCarrier = dataCarrier
            req.EndDateSpecified = False
            req.OnlyValidOnes = True
            req.StartDateSpecified = False
            Try
                Dim response As PermissionService.GetPermissionsResponse = GAccessControlDTA.GetPermissionService.GetPermissions(req)

                If Not response Is Nothing AndAlso Not response.Permissions Is Nothing AndAlso response.Permissions.Length > 0 Then

                    For Each dtaP As PermissionService.PermissionInfo In response.Permissions

                        If Not dtaP.Permission Is Nothing AndAlso Not String.IsNullOrWhiteSpace(dtaP.Permission.SerialNumber) Then
                            Dim permission As DTAPermissionView
                            ' GetPermissionServiceDataCarrierDescriptor produces a generic
                            ' identification only in ReadOnlyModeForCoder. In the other mode the
                            ' view is keyed to the RF descriptor.
                            If TypeOf dataCarrier.Identification Is PermissionService.GenericIdentification Then
                                Dim gi As PermissionService.GenericIdentification = CType(dataCarrier.Identification, PermissionService.GenericIdentification)
                                Dim id As New GSDControl.GenericIdentification(gi.Identificator)
                                permission = New DTAPermissionView(id)
                            Else
                                permission = New DTAPermissionView(New DataCarrierIdView(dc.Descriptor))
                            End If
                            ' Fills serial number, AccessControlPermId, Id and validity. No layer
                            ' is passed, so deposit and issuer information come only from the
                            ' permission's own properties.
                            FillPermissionViewWithPermission(companyCode, contractorId, Nothing, dtaP.Permission, permission)
                            ' The key is AccessControlPermId, which
                            ' FillPermissionViewWithPermission has just set to the permission
                            ' serial number. GetPermissionViewFromOrder later finds and removes
                            ' entries through this key, using the ticket item's
                            ' PermissionSerialNumber.
                            result.Add(permission, permission.AccessControlPermId)
                        End If
                    Next
                End If
            Catch ex As Exception
                logFile.Log(TraceLevel.TRACE_ERROR, ex.ToString)
            End Try

        Next contractorId

    End Sub

    ''' <summary>
    ''' Three sales statuses count as canceled: CanceledAndRejected, CanceledAndTransferred and
    ''' Canceled. Every other status returns False.
    ''' </summary>
    Private Shared Function IsTicketItemCanceled(ByVal TicketItem As SalesService.TicketItem) As Boolean
        Select Case TicketItem.SalesStatus
            Case SalesService.SalesStatusEnum.CanceledAndRejected, SalesService.SalesStatusEnum.CanceledAndTransferred, SalesService.SalesStatusEnum.Canceled
                Return True
            Case Else
                Return False
        End Select
    End Function

    Private Shared Function IsTicketItemBlocked(ByVal TicketItem As SalesService.TicketItem) As Boolean
        ' Only the permission status is checked, not the sales status, so a canceled item can also
        ' be reported as blocked.
        Return TicketItem.PermissionStatus = SalesService.PermissionStatusEnum.Blocked
    End Function

#Region "GetPermissionViews"

    ''' <summary>
    ''' Uses one of two strategies depending on whether the card has layers. Without layers, the
    ''' bare carrier is offered to each contractor and the first view with a non-empty Id is kept.
    ''' With layers, each layer is tried against the contractors in order and the first valid view
    ''' per layer is kept. If no contractor gives one, the first non-Nothing view seen for that
    ''' layer is added anyway, so a layer recognised only with an empty Id still appears in the
    ''' result.
    ''' </summary>
    Private Shared Sub GetPermissionViewsFromLayers(ByVal companyCode As String, ByVal dataCarrier As RFDataCarrier, ByRef result As GBasic.GGenericCollection(Of DTAPermissionView))
        If dataCarrier.Layers.Length = 0 Then
            'no layers found: try to search permission with datacarrier only
            logFile.Log(TraceLevel.TRACE_VERBOSE, "Datacarrier has no layers: get permissions from data carrier only")
            ' The Exit For below means this branch adds at most one view, from whichever
            ' contractor answers first in GetContractorsId order.
            For Each contractorId In GDataProxy.GetContractorsId(companyCode)
                Dim permDataCarrier As PermissionService.DataCarrier = GetDataCarrier(dataCarrier)
                Dim permission = GetPermissionViewFromLayer(companyCode, contractorId, Nothing, permDataCarrier)
                If Not permission Is Nothing AndAlso Not String.IsNullOrEmpty(permission.Id) Then
                    result.Add(permission, permission.AccessControlPermId)
                    Exit For
                End If
            Next contractorId
        Else
            'search permissions on layers
            If GDataProxy.GetConfig.EncodingMode <> GAccessControl.EncodingModeEnum.Layers Then
                ' Layer-by-layer decoding is tied to the Layers encoding mode. In any other mode
                ' the layers are ignored and nothing is added, which leaves the order step with
                ' nothing to enrich.
                logFile.Log(TraceLevel.TRACE_WARNING, String.Format("Layer decoding not managed for this encoding mode ({0})", GDataProxy.GetConfig.EncodingMode.ToString))
                Return
            End If

            ' Placeholder {1} appears twice and gets the same suffix. For example, 1 layer gives
            ' "Search permission for 1 layer" and 3 layers give "Search permissions for 3 layers".
            logFile.Log(TraceLevel.TRACE_STANDARD, String.Format("Search permission{1} for {0} layer{1}", dataCarrier.Layers.Length, IIf(dataCarrier.Layers.Length > 1, "s", "")))
            For Each layer As RFLayer In dataCarrier.Layers
                Dim failedPv As DTAPermissionView = Nothing
                ' Count taken before trying contractors, used after the loop to tell whether this
                ' layer added a view.
                Dim permissionViewCount As Integer = result.Count
                For Each contractorId In GDataProxy.GetContractorsId(companyCode)
                    ' The per-layer overload builds a carrier containing only this layer, so each
                    ' contractor judges the layer on its own rather than the whole card.
                    Dim pv = GetPermissionViewFromLayer(companyCode, contractorId, layer, dataCarrier.Descriptor)
                    ' Keeps the first non-Nothing view for this layer, even one with an empty Id,
                    ' as the fallback added below.
                    If failedPv Is Nothing Then failedPv = pv
                    If Not pv Is Nothing AndAlso Not String.IsNullOrEmpty(pv.Id) Then
                        result.Add(pv, pv.AccessControlPermId)
                        Exit For
                    End If
                Next contractorId
                ' An unchanged count means no contractor produced a view with an Id. For example,
                ' if contractor A returns a view with an empty Id and contractor B returns
                ' Nothing, A's view is added. When every contractor returned Nothing, nothing is
                ' added.
                If permissionViewCount = result.Count AndAlso Not failedPv Is Nothing Then
                    result.Add(failedPv, failedPv.AccessControlPermId)
                End If
            Next layer
        End If

    End Sub

    ''' <summary>
    ''' The carrier sent is built from layer.DataCarrier's descriptor and reading unit, with this
    ''' one layer only. The layer is dereferenced, so it must not be Nothing on this overload.
    ''' </summary>
    Private Shared Function GetPermissionViewFromLayer(ByVal CompanyCode As String, ByVal contractorId As String, ByVal layer As RFLayer, ByVal descriptor As RFDataCarrierDescriptor) As DTAPermissionView
        Dim layers As New RFDataCarrier(layer.DataCarrier.Descriptor, layer.DataCarrier.ActualReadingUnit)
        Return GetPermissionViewFromLayer(CompanyCode, contractorId, layer, GetDataCarrier(layers, New RFLayer() {layer}))
    End Function

    ''' <summary>
    ''' Shared lookup used by the read and cancel paths. It asks one contractor through
    ''' GetPermissions, keeps only the first permission returned, and rejects it when expired unless
    ''' the layer is a deposit. It then builds the view's data-carrier id according to mode and
    ''' layer, and fills it from the permission. Every failure, including service exceptions, comes
    ''' back as Nothing, which lets callers simply move on to the next contractor.
    ''' </summary>
    Private Shared Function GetPermissionViewFromLayer(ByVal CompanyCode As String, ByVal contractorId As String, ByVal layer As RFLayer, ByVal dataCarrier As PermissionService.DataCarrier) As DTAPermissionView
        Try
            Dim response As PermissionService.GetPermissionsResponse = GetPermissions(contractorId, dataCarrier)
            ' Any missing level of the response counts as no permission. Entries of Permissions
            ' after the first are never looked at.
            If response Is Nothing OrElse response.Permissions Is Nothing OrElse response.Permissions.Length = 0 OrElse response.Permissions(0) Is Nothing Then
                logFile.Log(TraceLevel.TRACE_STANDARD, "No permission found")
                Return Nothing
            End If
            Dim dtaP As PermissionService.PermissionInfo = response.Permissions(0)
            ' Without a layer there is no deposit flag, so carrier-only and barcode lookups always
            ' apply the expiry check.
            Dim isDeposit As Boolean = (Not layer Is Nothing) AndAlso layer.Deposit
            Dim isValid As Boolean = True
            Dim validTo As Date = getPermissionValidTo(dtaP.Permission)
            ' Nothing here is Date.MinValue, which getPermissionValidTo returns when the
            ' permission has no validTo property. Such permissions are treated as valid.
            If validTo <> Nothing Then
                ' Compares calendar days in local time. A permission ending earlier today is still
                ' valid; one that ended yesterday is not.
                isValid = (validTo.ToLocalTime().Date >= Date.Today)
            End If
            ' For example, a validTo two days ago on a non-deposit layer rejects the permission.
            ' The same validTo on a deposit layer keeps it.
            If Not isDeposit And Not isValid Then
                logFile.Log(TraceLevel.TRACE_STANDARD, "Permission is rejected (permission has expired) validTo: " & validTo.ToShortDateString)
                Return Nothing
            End If

            Dim permission As DTAPermissionView = Nothing
            ' In ReadOnlyModeForCoder only a generic identification produces a view. With any
            ' other identification type, permission stays Nothing and the method returns Nothing
            ' at the check below.
            If GGlobal.GGSDC.CommonConfig.ReadOnlyModeForCoder Then
                If TypeOf dataCarrier.Identification Is PermissionService.GenericIdentification Then
                    Dim gi As PermissionService.GenericIdentification = CType(dataCarrier.Identification, PermissionService.GenericIdentification)
                    Dim id As New GSDControl.GenericIdentification(gi.Identificator)
                    permission = New DTAPermissionView(id)
                End If
            ElseIf layer Is Nothing Then
                ' Without a layer (a card without layers, an id, a barcode) the view is of the carrier asked about.
                permission = New DTAPermissionView(GetDataCarrierIdView(dataCarrier.Identification))
            Else
                ' With a layer, the view is tied to the descriptor of the card the layer was read
                ' from.
                permission = New DTAPermissionView(New DataCarrierIdView(layer.DataCarrier.Descriptor))
            End If
            If permission Is Nothing Then Return Nothing
            FillPermissionViewWithPermission(CompanyCode, contractorId, layer, dtaP.Permission, permission)
            Return permission

        Catch ex As Exception
            ' The service fault type is recognised only by its name appearing in the message text.
            ' It is logged as a warning, any other exception as an error, and both yield Nothing.
            If ex.Message.Contains("NotSupportedFeatureException") Then
                logFile.Log(TraceLevel.TRACE_WARNING, "Encoding feature is not supported. No permission found")
            Else
                logFile.Log(TraceLevel.TRACE_ERROR, ex.ToString)
            End If
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Returns the value of the first "validTo" property, or Nothing (Date.MinValue) when there are
    ''' no properties or no such key. If the validTo value is not a DateTimeAttributeValue, CType
    ''' throws, and the caller's Catch turns that into "no permission".
    ''' </summary>
    Private Shared Function getPermissionValidTo(ByVal permission As PermissionService.PermissionDetails) As Date
        If permission.Property Is Nothing OrElse permission.Property.Length = 0 Then Return Nothing

        For Each attribute As PermissionService.Attribute In permission.Property
            If attribute.Key = "validTo" Then
                Return CType(attribute.Value, PermissionService.DateTimeAttributeValue).Value
            End If
        Next attribute
        Return Nothing

    End Function

    ''' <summary>
    ''' Callers reach this only outside ReadOnlyModeForCoder, where the identification is a barcode
    ''' or a chip descriptor. Barcodes become a barcode-type view holding the identificator.
    ''' Everything else is converted to a DataCarrierDescriptor, so any other identification type
    ''' would fail that conversion.
    ''' </summary>
    Private Shared Function GetDataCarrierIdView(ByVal identification As PermissionService.Identification) As DataCarrierIdView
        If TypeOf identification Is PermissionService.BarcodeIdentification Then
            Return New DataCarrierIdView(GDevice.GDeclaration.EChipType.ECT_BARCODE, CType(identification, PermissionService.BarcodeIdentification).Identificator)
        End If
        Dim descriptor As PermissionService.DataCarrierDescriptor = identification
        ' ChipId is text in the service descriptor and is parsed back to an integer with CInt. For
        ' example, "1" becomes chip type 1.
        Return New DataCarrierIdView(CInt(descriptor.ChipId), descriptor.SerialNumber)
    End Function

    ''' <summary>
    ''' Always asks for all permissions, valid or not (see GetGetPermissionsRequest). Expiry is
    ''' decided afterwards in GetPermissionViewFromLayer.
    ''' </summary>
    Private Shared Function GetPermissions(ByVal contractorId As String, ByVal datacarrier As PermissionService.DataCarrier) As PermissionService.GetPermissionsResponse
        Dim request As PermissionService.GetPermissionsRequest = GetGetPermissionsRequest(contractorId, datacarrier)
        Return GAccessControlDTA.GetPermissionService.GetPermissions(request)
    End Function

    Private Shared Function GetGetPermissionsRequest(ByVal contractorId As String, ByVal datacarrier As PermissionService.DataCarrier) As PermissionService.GetPermissionsRequest
        Dim returnValue As New PermissionService.GetPermissionsRequest()
        returnValue.ContractorId = contractorId
        returnValue.DataCarrier = datacarrier
        returnValue.EndDateSpecified = False
        ' On this path the local expiry rule in GetPermissionViewFromLayer, which spares deposit
        ' layers, takes the place of the service's OnlyValidOnes filter used by the whole-carrier
        ' query.
        returnValue.OnlyValidOnes = False
        returnValue.StartDateSpecified = False
        Return returnValue
    End Function

    ''' <summary>
    ''' For each view that has a serial number, asks the sales service for that contractor's orders
    ''' matching the serial number and carrier identification. GetPermissionViewFromOrder then
    ''' completes or removes the view. The collection is a reference type, so changes made here are
    ''' seen by the caller even though it is passed ByVal.
    ''' </summary>
    Private Shared Sub GetPermissionViewsFromOrders(ByVal companyCode As String, ByVal identification As SalesService.Identification, ByVal result As GBasic.GGenericCollection(Of DTAPermissionView))
        For Each DtaPermission As DTAPermissionView In result
            If Not String.IsNullOrEmpty(DtaPermission.SerialNumber) Then
                ' Resolved from the view's ContractorId, which FillPermissionViewWithPermission
                ' set to the contractor that answered the permission query.
                Dim contractor As GContractorCatalogue = GDataProxy.GetContractorByContractorId(companyCode, DtaPermission.ContractorId)
                ' With the serial set, ticket items match on PermissionSerialNumber alone. The
                ' identification still goes into the server query as IdentificationSearchCriteria.
                Dim filter As New OrderFilter(contractor, identification, DtaPermission.SerialNumber)
                ' Nothing when the query failed (logged in GetFilteredOrders). In that case the
                ' view is left as the permission service produced it.
                Dim orders As List(Of SalesService.Order) = GetFilteredOrders(filter)
                If Not orders Is Nothing AndAlso orders.Count > 0 Then
                    For Each order As SalesService.Order In orders
                        GetPermissionViewFromOrder(order, filter, result)
                    Next order
                End If
            End If
        Next DtaPermission
    End Sub

    ''' <summary>
    ''' Only the first matching ticket item of each ticket order item is used, and only when the
    ''' collection already holds a view under that item's PermissionSerialNumber. Orders therefore
    ''' never add new views; they only complete or remove existing ones.
    ''' </summary>
    Private Shared Sub GetPermissionViewFromOrder(ByVal order As SalesService.Order, ByVal filter As OrderFilter, ByRef result As gBasic.GGenericCollection(Of DTAPermissionView))
        Dim ticketOrderItems As List(Of SalesService.TicketOrderItem) = ExtractTicketOrderItemsFromOrder(order, filter)
        For Each ticketOrderItem As SalesService.TicketOrderItem In ticketOrderItems
            Dim ticketItems As List(Of SalesService.TicketItem) = ExtractTicketItemsFromTicketOrderItem(ticketOrderItem, filter)
            If ticketItems.Count > 0 Then
                Dim ticketItem As SalesService.TicketItem = ticketItems(0)
                If result.ExistItem(ticketItem.PermissionSerialNumber) Then
                    ' A canceled sale removes the permission from the result altogether, even
                    ' though the permission service still reported it.
                    If IsTicketItemCanceled(ticketItem) Then
                        logFile.Log(TraceLevel.TRACE_STANDARD, "Permission found is canceled. Result item is rejected.")
                        result.Remove(ticketItem.PermissionSerialNumber)
                    Else
                        logFile.Log(TraceLevel.TRACE_STANDARD, "Permission found. Result item is completed.")
                        ' The view is looked up by the same serial-number key used when it was
                        ' added.
                        FillPermissionViewWithOrderData(order, ticketOrderItem, ticketItem, filter.contractor, result(ticketItem.PermissionSerialNumber))
                    End If
                End If
            End If
        Next ticketOrderItem
    End Sub

    ''' <summary>
    ''' Copies order data onto a view in four independent stages, each skipped when its source is
    ''' Nothing. The stages are: order numbers; ticket order item (deposit, contractor, price, start
    ''' date, ticket and price group); ticket item (id and status flags); and a B2B customer found
    ''' through the contact id. Later stages overwrite earlier values; for example, a consumed
    ''' ticket item clears the deposit flag set from the order item.
    ''' </summary>
    Private Shared Sub FillPermissionViewWithOrderData(ByVal order As SalesService.Order, ByVal ticketOrderItem As SalesService.TicketOrderItem, ByVal ticketItem As SalesService.TicketItem, ByVal concat As GContractorCatalogue, ByRef permissionView As DTAPermissionView)
        Dim contactId As String = String.Empty

        If Not order Is Nothing Then
            With permissionView
                ' For example, confirmation number 4711 gives "CNFNR= 4711".
                .InfoDetail = String.Format("CNFNR= {0}", order.ConfirmationNumber)
                .Voucher = order.VoucherNumber
            End With
        End If

        If Not ticketOrderItem Is Nothing Then
            ' The product may map to a different contractor catalogue entry than the filter's.
            ' When no entry is found for the product, the filter contractor is used instead, so
            ' concat must not be Nothing.
            Dim concat2 As GContractorCatalogue = GDataProxy.GetContractorCatalogueFromProductId(concat.CompanyCode.Value, concat.ContractorId.Value, ticketOrderItem.ProductId)
            If concat2 Is Nothing Then
                concat2 = concat
            End If
            With permissionView
                ' Relies on IsAlreadyUsed having been set earlier from the permission's last
                ' usage, so a used permission is never shown as a deposit.
                .IsDeposit = ticketOrderItem.IsDepotTicket And Not .IsAlreadyUsed
                ' Taken from the filter contractor, not from the catalogue entry found for the
                ' product.
                .ContractorId = concat.ContractorId.Value
                If Not ticketOrderItem.UnitPrice Is Nothing Then
                    .TicketPrice = Convert.ToDouble(ticketOrderItem.UnitPrice.AmountGross)
                    .IsKnownTicketPrice = True
                End If
                ' The order's start date is used only when the permission did not already give one
                ' through its validFrom property, never for depot tickets, and only when ValidFrom
                ' is specified. Because And binds tighter than AndAlso, the test reads: not known
                ' AndAlso (not depot And specified).
                If Not .IsKnownStartValididityDate AndAlso Not ticketOrderItem.IsDepotTicket And ticketOrderItem.ValidFromSpecified Then
                    .StartValididityDate = ticketOrderItem.ValidFrom.ToLocalTime
                    .IsKnownStartValididityDate = True
                End If
            End With

            ' May be replaced below: whenever a ticket item is given, its ContactId takes over,
            ' even when empty.
            contactId = ticketOrderItem.ContactId
            ' Looked up in the catalogue of the product's contractor entry, with the same fallback
            ' to the filter contractor.
            Dim ticket As GData.GTicket = GetTicketFromOrderItem(concat2.CatalogId, ticketOrderItem)
            If Not ticket Is Nothing Then
                With permissionView
                    .IssuerG7CompanyCode = ticket.CompanyCode.Value
                    .TicketCompanyCode = ticket.CompanyCode.Value
                    .TicketCode = ticket.Code.Value
                    .TicketUsage = ticket.MinUnit
                    ' Joins code, minimum unit and label. For example, code "DAY", MinUnit 1 and
                    ' label "Day pass" give "DAY1 Day pass".
                    .Label = ticket.Code.Value & ticket.MinUnit & " " & ticket.Label.Value
                End With
            End If
            ' Only found when the order item has a price category that maps to exactly one price
            ' group.
            Dim priceGroup As GPriceGroup = GetPriceGroupFromOrderItem(concat2.CatalogId, ticketOrderItem)
            If Not priceGroup Is Nothing Then
                With permissionView
                    .PriceGroupCode = priceGroup.Code.Value
                    .PriceGroupCompanyCode = priceGroup.CompanyCode.Value
                End With
            End If
        End If

        If Not ticketItem Is Nothing Then
            With permissionView
                ' From here on, Id holds the sales-side PermissionId instead of the serial number
                ' that FillPermissionViewWithPermission put there.
                .Id = ticketItem.PermissionId
                .IsCanceled = IsTicketItemCanceled(ticketItem)
                .IsBlocked = IsTicketItemBlocked(ticketItem)
                ' A consumed permission is shown as used and loses its deposit flag, whatever was
                ' set above.
                If ticketItem.PermissionStatus = SalesService.PermissionStatusEnum.Consumed Then
                    .IsAlreadyUsed = True
                    .IsDeposit = False
                End If
            End With
            contactId = ticketItem.ContactId
        End If

        If Not String.IsNullOrEmpty(contactId) Then
            ' Customers are matched on the contact id as external reference. The customer is taken
            ' only when exactly one matches, read at index 1; zero or several matches leave
            ' IsKnownB2BCustomer unset.
            Dim customers As GGenericCollection(Of GData.GContractCustomer) = GData.GContractCustomer.FindByExternalRef(New GBasic.GBString(contactId))
            If Not customers Is Nothing AndAlso customers.Count = 1 Then
                With permissionView
                    .B2BCustomerCode = customers(1).Code.Value
                    .B2BCustomerCompanyCode = customers(1).CompanyCode.Value
                    .IsKnownB2BCustomer = True
                End With
            End If
        End If

    End Sub

    ''' <summary>
    ''' Queries the sales service with the filter (first 50 rows only) and keeps the orders that
    ''' IsOrderMatchFilter accepts. Returns Nothing when the call throws or the response has no
    ''' order list. Returns an empty list when orders came back but none matched; callers treat both
    ''' cases as "not found".
    ''' </summary>
    Private Shared Function GetFilteredOrders(ByVal filter As OrderFilter) As List(Of SalesService.Order)
        Try
            Dim response As SalesService.GetOrdersResponse = GetOrders(filter)
            Dim result As List(Of SalesService.Order) = Nothing
            ' A Nothing response raises NullReferenceException here, which the Catch turns into
            ' Nothing like any other failure.
            If Not response.OrderList Is Nothing Then
                result = New List(Of SalesService.Order)
                For Each order As SalesService.Order In response.OrderList
                    If IsOrderMatchFilter(order, filter) Then
                        result.Add(order)
                    End If
                Next order
            End If
            Return result
        Catch ex As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, ex.ToString)
            Return Nothing
        End Try
    End Function

#End Region

#Region "Filter on orders"

    ''' <summary>
    ''' An order matches when any top-level item, or any direct sub-item of a top-level item,
    ''' matches. Deeper sub-items are reached only through package items in IsOrderItemMatchFilter.
    ''' </summary>
    Private Shared Function IsOrderMatchFilter(ByVal order As SalesService.Order, ByVal filter As OrderFilter) As Boolean
        ' With neither a serial nor an identification there is nothing to match on, so every order
        ' is accepted. Not applies before And, giving (not specified) And (no identification).
        If Not filter.permissionSerialNumberSpecified And filter.identification Is Nothing Then Return True
        For Each orderItem As SalesService.OrderItem In order.OrderItems
            If IsOrderItemMatchFilter(orderItem, filter) Then
                Return True
            ElseIf Not orderItem.OrderItems Is Nothing Then
                For Each subItem As SalesService.OrderItem In orderItem.OrderItems
                    If IsOrderItemMatchFilter(subItem, filter) Then
                        Return True
                    End If
                Next
            End If
        Next orderItem
        Return False
    End Function

    ''' <summary>
    ''' Only ticket and package items can match, and only when the product's catalogue belongs to
    ''' the filter contractor (compared by ContractorId). A ticket item matches through any of its
    ''' ticket items. A package recurses into its sub-items, so packages nested at any depth are
    ''' searched.
    ''' </summary>
    Private Shared Function IsOrderItemMatchFilter(ByVal orderItem As SalesService.OrderItem, ByVal filter As OrderFilter) As Boolean
        If TypeOf orderItem Is SalesService.TicketOrderItem Then
            ' Resolves product id to catalogue id to contractor catalogue entry. A product unknown
            ' to the local catalogue gives Nothing, and the item does not match.
            Dim conc As GContractorCatalogue = GDataProxy.GetContractorByCatalogueId(filter.contractor.CompanyCode.Value, GDataProxy.GetCatalogId(filter.contractor.CompanyCode.Value, orderItem.ProductId))
            If Not conc Is Nothing AndAlso conc.ContractorId.Value = filter.contractor.ContractorId.Value Then
                Dim ticketOrderItem As SalesService.TicketOrderItem = orderItem
                For Each ticketItem As SalesService.TicketItem In ticketOrderItem.TicketItems
                    If IsTicketItemMatchFilter(ticketItem, filter) Then Return True
                Next ticketItem
            End If
        ElseIf TypeOf orderItem Is SalesService.PackageOrderItem Then
            Dim conc As GContractorCatalogue = GDataProxy.GetContractorByCatalogueId(filter.contractor.CompanyCode.Value, GDataProxy.GetCatalogId(filter.contractor.CompanyCode.Value, orderItem.ProductId))
            If Not conc Is Nothing AndAlso conc.ContractorId.Value = filter.contractor.ContractorId.Value Then
                Dim packageOrderItem As SalesService.PackageOrderItem = orderItem
                For Each subitem As SalesService.OrderItem In packageOrderItem.PackageOrderSubItems
                    If IsOrderItemMatchFilter(subitem, filter) Then Return True
                Next subitem
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' A specified serial decides alone, by exact, case-sensitive string comparison. Otherwise the
    ''' ticket item's identifications are compared with the filter identification.
    ''' </summary>
    Private Shared Function IsTicketItemMatchFilter(ByVal ticketItem As SalesService.TicketItem, ByVal filter As OrderFilter) As Boolean
        If filter.permissionSerialNumberSpecified Then
            Return filter.permissionSerialNumber = ticketItem.PermissionSerialNumber
        Else
            Return IsIdentificationMatchFilter(ticketItem.Identifications, filter)
        End If
    End Function

    ''' <summary>
    ''' Relies on the identification types' own Equals. No filter identification, or a ticket item
    ''' without identifications, means no match.
    ''' </summary>
    Private Shared Function IsIdentificationMatchFilter(ByVal identifications As SalesService.Identification(), ByVal filter As OrderFilter) As Boolean
        If Not filter.identification Is Nothing AndAlso identifications IsNot Nothing AndAlso identifications.Length > 0 Then
            For Each identification In identifications
                If identification.Equals(filter.identification) Then
                    Return True
                End If
            Next identification
        End If
        Return False
    End Function


    ''' <summary>
    ''' Flattens the matching ticket order items of several orders, keeping the orders' sequence.
    ''' With a serial specified, each order contributes at most one item.
    ''' </summary>
    Private Shared Function ExtractTicketOrderItemsFromOrders(ByVal orders As LinkedList(Of SalesService.Order), ByVal filter As OrderFilter) As List(Of SalesService.TicketOrderItem)
        Dim returnValue As New List(Of SalesService.TicketOrderItem)
        For Each order As SalesService.Order In orders
            returnValue.AddRange(ExtractTicketOrderItemsFromOrder(order, filter))
        Next order
        Return returnValue
    End Function

    ''' <summary>
    ''' Collects matching ticket order items from three places: top-level ticket items, their direct
    ''' sub-items, and the sub-items of top-level packages. When a serial number is specified, it
    ''' returns as soon as the first one is collected, so callers get at most one item. A matching
    ''' sub-item is cast to TicketOrderItem, so it must be one.
    ''' </summary>
    Private Shared Function ExtractTicketOrderItemsFromOrder(ByVal order As SalesService.Order, ByVal filter As OrderFilter) As List(Of SalesService.TicketOrderItem)
        Dim ticketOrders As New List(Of SalesService.TicketOrderItem)
        For Each orderItem As SalesService.OrderItem In order.OrderItems
            If TypeOf orderItem Is SalesService.TicketOrderItem Then
                If IsOrderItemMatchFilter(orderItem, filter) Then ticketOrders.Add(CType(orderItem, SalesService.TicketOrderItem))
                ' The check follows each add attempt. For example, with a serial set, the first
                ' matching top-level ticket item returns a one-element list before its sub-items
                ' are visited.
                If filter.permissionSerialNumberSpecified And ticketOrders.Count = 1 Then Return ticketOrders
                If Not orderItem.OrderItems Is Nothing Then
                    For Each subitem As SalesService.OrderItem In orderItem.OrderItems
                        If IsOrderItemMatchFilter(subitem, filter) Then ticketOrders.Add(CType(subitem, SalesService.TicketOrderItem))
                        If filter.permissionSerialNumberSpecified And ticketOrders.Count = 1 Then Return ticketOrders
                    Next subitem
                End If
            ElseIf TypeOf orderItem Is SalesService.PackageOrderItem Then
                Dim packageOrderItem As SalesService.PackageOrderItem = orderItem
                If Not packageOrderItem.PackageOrderSubItems Is Nothing Then
                    For Each subitem As SalesService.OrderItem In packageOrderItem.PackageOrderSubItems
                        If IsOrderItemMatchFilter(subitem, filter) Then ticketOrders.Add(CType(subitem, SalesService.TicketOrderItem))
                        If filter.permissionSerialNumberSpecified And ticketOrders.Count = 1 Then Return ticketOrders
                    Next subitem
                End If
            End If
        Next orderItem
        Return ticketOrders
    End Function

    ''' <summary>
    ''' Filters the ticket items of one ticket order item with IsTicketItemMatchFilter, keeping
    ''' their original order. Callers use element 0.
    ''' </summary>
    Private Shared Function ExtractTicketItemsFromTicketOrderItem(ByVal ticketOrderItem As SalesService.TicketOrderItem, ByVal filter As OrderFilter) As List(Of SalesService.TicketItem)
        Dim returnValue As New List(Of SalesService.TicketItem)
        For Each ticketItem As SalesService.TicketItem In ticketOrderItem.TicketItems
            If IsTicketItemMatchFilter(ticketItem, filter) Then
                returnValue.Add(ticketItem)
            End If
        Next
        Return returnValue
    End Function

#End Region

#Region "Consume web service GetOrders"

    ''' <summary>
    ''' Public lookup by a single number; the flag says whether it is a voucher number or a
    ''' confirmation number. Only the first 50 rows are requested. A service exception is logged and
    ''' returns Nothing.
    ''' </summary>
    Public Shared Function GetOrders(ByVal confirmationNumber As String, ByVal voucherIdUsed As Boolean) As SalesService.GetOrdersResponse
        Dim sales As SalesService.TorvozoSalesServicev16 = GAccessControlDTA.GetSalesService()
        Dim request As New SalesService.GetOrdersRequest()
        Dim pagingRequest As New SalesService.OrderPagingRequest
        pagingRequest.BlockSize = 50
        pagingRequest.FirstRow = 0
        request.OrderSearchCriteria = New SalesService.OrderSearchCriteriaExt()
        If Not voucherIdUsed Then
            request.OrderSearchCriteria.ConfirmationNumber = confirmationNumber
        Else
            request.OrderSearchCriteria.VoucherNumber = confirmationNumber
        End If
        request.OrderSearchCriteria.PagingRequest = pagingRequest

        Try
            Dim response As SalesService.GetOrdersResponse
            response = sales.GetOrders(request)
            Return response
        Catch ex As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, ex.ToString())

            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' No Catch here; GetFilteredOrders handles exceptions from this call.
    ''' </summary>
    Private Shared Function GetOrders(ByVal filter As OrderFilter) As SalesService.GetOrdersResponse
        Dim sales As SalesService.TorvozoSalesServicev16 = GAccessControlDTA.GetSalesService()
        Dim request As SalesService.GetOrdersRequest = GetGetOrdersRequest(filter)
        Return sales.GetOrders(request)
    End Function

    ''' <summary>
    ''' Builds the order search for a filter. It always sets the contractor, sets no date range,
    ''' adds the serial number when specified and adds the identification as an AllIdentificators
    ''' string when given. Only the first 50 rows are requested.
    ''' </summary>
    Private Shared Function GetGetOrdersRequest(ByVal filter As OrderFilter) As SalesService.GetOrdersRequest
        Dim returnValue As New SalesService.GetOrdersRequest()
        returnValue.OrderSearchCriteria = New SalesService.OrderSearchCriteriaExt()
        Dim PagingRequest As New SalesService.OrderPagingRequest()
        PagingRequest.BlockSize = 50
        PagingRequest.FirstRow = 0
        Dim criteria As SalesService.OrderSearchCriteriaExt = returnValue.OrderSearchCriteria
        criteria.ContractorId = filter.contractor.ContractorId.Value
        criteria.EndDateSpecified = False
        criteria.StartDateSpecified = False
        If filter.permissionSerialNumberSpecified Then criteria.PermissionSerialNumber = filter.permissionSerialNumber
        If Not filter.identification Is Nothing Then
            criteria.IdentificationSearchCriteria = New SalesService.IdentificationSearchCriteria()
            ' Only the text identificator is sent; for a chip descriptor that is the serial number
            ' without chip id or Luhn number. When no serial is specified, the full identification
            ' is compared afterwards in IsIdentificationMatchFilter.
            criteria.IdentificationSearchCriteria.AllIdentificators = GetIdentificatorOfIdentification(filter.identification)
        End If
        criteria.PagingRequest = PagingRequest
        Return returnValue
    End Function

    ''' <summary>
    ''' Returns the identificator for barcode and generic identifications, the serial number for
    ''' chip descriptors, and "" for any other type.
    ''' </summary>
    Private Shared Function GetIdentificatorOfIdentification(ByVal identification As SalesService.Identification) As String
        If TypeOf identification Is SalesService.BarcodeIdentification Then
            Dim bi As SalesService.BarcodeIdentification = identification
            Return bi.Identificator
        ElseIf TypeOf identification Is SalesService.DataCarrierDescriptor Then
            Dim dd As SalesService.DataCarrierDescriptor = identification
            Return dd.SerialNumber
        ElseIf TypeOf identification Is SalesService.GenericIdentification Then
            Dim gi As SalesService.GenericIdentification = identification
            Return gi.Identificator
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' Turns the RF descriptor into "chipId-serialNumber" text and lets DataCarrierIdView parse it
    ''' back into chip type, serial and Luhn number. For example, chip id 1 and serial 12345 give
    ''' "1-12345". A Nothing descriptor gives Nothing, which leaves the order search without an
    ''' identification.
    ''' </summary>
    Friend Shared Function GetSalesServiceDataCarrierDescriptor(ByVal descriptor As RFDataCarrierDescriptor) As SalesService.Identification
        If descriptor Is Nothing Then Return Nothing
        Return GetSalesServiceDataCarrierDescriptor(New DataCarrierIdView(descriptor.ChipId & "-" & descriptor.SerialNumber))
    End Function

    ''' <summary>
    ''' In ReadOnlyModeForCoder this returns a generic identification built from the view's serial
    ''' number. Otherwise it returns a chip descriptor with the chip type as integer text, the
    ''' serial number and the Luhn number.
    ''' </summary>
    Private Shared Function GetSalesServiceDataCarrierDescriptor(ByVal dciv As DataCarrierIdView) As SalesService.Identification
        If GGlobal.GGSDC.CommonConfig.ReadOnlyModeForCoder Then
            Dim gi As New SalesService.GenericIdentification()
            Dim id As New GSDControl.GenericIdentification(dciv.SerialNumber)
            gi.Identificator = id.Identificator
            gi.Type = id.Type
            Return gi
        Else
            Dim dParam As New SalesService.DataCarrierDescriptor()
            dParam.ChipId = CInt(dciv.ChipType).ToString()
            dParam.SerialNumber = dciv.SerialNumber
            dParam.LuhnNumber = dciv.LuhnNumber
            Return dParam
        End If
    End Function

    ''' <summary>
    ''' Accepts exactly these two concrete types; the GetType comparison means derived types do not
    ''' pass. Any other type throws NotSupportedException naming that type.
    ''' </summary>
    Private Shared Function GetPermissionServiceIdentification(ByVal identification As SalesService.Identification) As PermissionService.Identification
        If identification.GetType() Is GetType(SalesService.DataCarrierDescriptor) Then
            Return New PermissionService.DataCarrierDescriptor(CType(identification, SalesService.DataCarrierDescriptor))
        ElseIf identification.GetType() Is GetType(SalesService.BarcodeIdentification) Then
            Return New PermissionService.BarcodeIdentification(CType(identification, SalesService.BarcodeIdentification))
        Else
            Throw New NotSupportedException(String.Format("Identification type is not supported ({0})", identification.GetType().Name))
        End If
    End Function

    ''' <summary>
    ''' Finds the local ticket for an order item. Callers pass a catalogue id as contractorId, and
    ''' every external reference is built with FormatId from it. Without a price category, tickets
    ''' are looked up by product; with one, parameterised tickets are looked up by product and
    ''' narrowed by price group. A single candidate is returned directly when the item has no
    ''' consumer category. Otherwise the first candidate whose customer type's external reference
    ''' equals the formatted consumer category wins, or Nothing when none does.
    ''' </summary>
    Private Shared Function GetTicketFromOrderItem(ByVal contractorId As GBasic.GBString, ByVal orderItem As SalesService.OrderItem) As gData.GTicket
        If String.IsNullOrEmpty(orderItem.PriceCategoryId) Then
            Dim tickets As GBasic.GGenericCollection(Of GData.GTicket) = GData.GTicket.FindByExternalRef(New GBasic.GBString(GBasic.GGBasic.FormatId(contractorId, New GBasic.GBString(orderItem.ProductId))))
            If Not tickets Is Nothing AndAlso tickets.Count > 0 Then
                ' A lone ticket skips the customer-type check only when the order item has no
                ' consumer category. With several tickets and no consumer category, the loop still
                ' compares each against the formatted empty category.
                If tickets.Count = 1 AndAlso String.IsNullOrEmpty(orderItem.ConsumerCategoryId) Then Return tickets(1)
                For Each ticket As GData.GTicket In tickets
                    ' The same formatted id for every ticket; it does not depend on the loop
                    ' variable.
                    Dim consumerCategoryId As String = GBasic.GGBasic.FormatId(contractorId, New GBasic.GBString(orderItem.ConsumerCategoryId))
                    Dim customerType As GData.GCustomerType = GData.GDataProxy.GetCustomerType(ticket.CustomerType_CompanyCode, ticket.CustomerType_Code)
                    If Not customerType Is Nothing AndAlso consumerCategoryId = customerType.ExternalRef.Value Then Return ticket
                Next ticket
            End If
        Else
            Dim PGs As GBasic.GGenericCollection(Of GData.GParamTicket) = GData.GParamTicket.FindByExternalRef(GBasic.GGBasic.FormatId(contractorId, New GBasic.GBString(orderItem.ProductId)))
            If Not PGs Is Nothing AndAlso PGs.Count > 0 Then
                ' A single parameterised ticket with no consumer category is taken without
                ' comparing its price group to the item's price category.
                If PGs.Count = 1 AndAlso String.IsNullOrEmpty(orderItem.ConsumerCategoryId) Then Return GetTicketFromParamTicket(PGs(1))
                For Each pg As GData.GParamTicket In PGs
                    Dim priceCategoryId As String = GBasic.GGBasic.FormatId(contractorId, New GBasic.GBString(orderItem.PriceCategoryId))
                    Dim priceGroup As GPriceGroup = GData.GDataProxy.GetPriceGroup(pg.PriceGroup_CompanyCode, pg.PriceGroup_Code)
                    ' Both sides are formatted external references: the item's price category,
                    ' formatted with the catalogue id, must equal the price group's ExternalRef
                    ' exactly.
                    If Not priceGroup Is Nothing AndAlso priceGroup.ExternalRef.Value = priceCategoryId Then
                        Dim ticket As GData.GTicket = GetTicketFromParamTicket(pg)
                        If Not ticket Is Nothing Then
                            ' On the price-group path, a missing consumer category accepts the
                            ' first ticket of a matching price group.
                            If String.IsNullOrEmpty(orderItem.ConsumerCategoryId) Then Return ticket
                            Dim consumerCategoryId As String = GBasic.GGBasic.FormatId(contractorId, New GBasic.GBString(orderItem.ConsumerCategoryId))
                            Dim customerType As GData.GCustomerType = GData.GDataProxy.GetCustomerType(ticket.CustomerType_CompanyCode, ticket.CustomerType_Code)
                            If Not customerType Is Nothing AndAlso consumerCategoryId = customerType.ExternalRef.Value Then Return ticket
                        End If
                    End If
                Next pg
            End If
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' FindTicketInPG fills returnValue in place. When the price group does not contain the ticket,
    ''' the empty object is dropped and Nothing is returned.
    ''' </summary>
    Private Shared Function GetTicketFromParamTicket(ByVal paramTicket As GData.GParamTicket) As GTicket
        Dim returnValue As New GData.GTicket()
        With paramTicket
            If Not GGlobal.GD.FindTicketInPG(.PriceGroup_CompanyCode, .PriceGroup_Code, .Ticket_CompanyCode, .Ticket_Code, .Ticket_MinUnit, returnValue) Then
                Return Nothing
            End If
        End With
        Return returnValue
    End Function

    ''' <summary>
    ''' No price category means no price group. Otherwise the group must be the only one with the
    ''' formatted external reference, so zero or several matches give Nothing.
    ''' </summary>
    Private Shared Function GetPriceGroupFromOrderItem(ByVal contractorId As GBasic.GBString, ByVal orderItem As SalesService.OrderItem) As GPriceGroup
        If String.IsNullOrEmpty(orderItem.PriceCategoryId) Then Return Nothing
        Dim priceGroups As GGenericCollection(Of GPriceGroup) = GPriceGroup.FindByExternalRef(New GBasic.GBString(GBasic.GGBasic.FormatId(contractorId, New GBasic.GBString(orderItem.PriceCategoryId))))
        If Not priceGroups Is Nothing AndAlso priceGroups.Count = 1 Then
            Return priceGroups(1)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies a permission-service permission onto a view. Properties come first, then the serial
    ''' number into SerialNumber, AccessControlPermId and Id alike, then last usage, contractor data
    ''' and finally layer data. The order matters: IsAlreadyUsed has to be set before the layer's
    ''' deposit flag is combined with it, and the layer's deposit flag overrides the "depot"
    ''' property.
    ''' </summary>
    Private Shared Sub FillPermissionViewWithPermission(ByVal CompanyCode As String, ByVal contractorId As String, ByVal layer As RFLayer, ByVal permission As PermissionService.PermissionDetails, ByRef permissionView As DTAPermissionView)
        With permissionView
            If Not permission Is Nothing Then
                GetPermissionInfoByProperty(permission, permissionView)
                .SerialNumber = permission.SerialNumber
                .AccessControlPermId = permission.SerialNumber
                .Id = permission.SerialNumber
                If permission.LastUsageSpecified Then
                    ' LastUsageSpecified is True inside this branch, so any recorded last usage
                    ' marks the permission as already used.
                    .IsAlreadyUsed = permission.LastUsageSpecified
                    .LastUseDate = permission.LastUsage
                    .IsCapableLastUse = True
                End If
            End If
            ' Contractor data is filled only when both a contractor id and a serial number are
            ' present. TicketCompanyCode becomes the requesting company and TicketCodes is reset
            ' to an empty collection.
            If Not String.IsNullOrEmpty(contractorId) AndAlso Not String.IsNullOrEmpty(permission.SerialNumber) Then
                .ContractorId = contractorId
                Dim contractor As GContractorCatalogue = GDataProxy.GetContractorByContractorId(CompanyCode, contractorId)
                ' The label stays unset when the contractor id is unknown to the local catalogue.
                If Not contractor Is Nothing Then .IssuerCompanyLabel = contractor.Name.Value
                .TicketCompanyCode = CompanyCode
                .TicketCodes = New GTicketCodeUsageCollection()
            End If
            If Not layer Is Nothing Then
                .IssuerControlId = layer.CompanyNumber
                ' Overrides the "depot" property read above. And Not .IsAlreadyUsed means a used
                ' permission never counts as a deposit.
                .IsDeposit = layer.Deposit And Not .IsAlreadyUsed
            End If
        End With
    End Sub

    ''' <summary>
    ''' Maps permission properties by key: validTo and validFrom to the validity dates, depot to
    ''' IsDeposit, and any key ending in "Remaining" to TicketUnitValue plus a unit for the known
    ''' names. Each value is cast to the type its key implies, so a mismatched type throws. Keys are
    ''' compared case-sensitively, and a repeated key overwrites the earlier value.
    ''' </summary>
    Public Shared Sub GetPermissionInfoByProperty(ByVal DTAperm As PermissionService.PermissionDetails, ByRef permission As DTAPermissionView)
        If DTAperm.Property Is Nothing OrElse DTAperm.Property.Length = 0 Then Return
        For Each attr As PermissionService.Attribute In DTAperm.Property
            If attr.Key = "validTo" Then
                Dim att As PermissionService.DateTimeAttributeValue = CType(attr.Value, PermissionService.DateTimeAttributeValue)
                ' validTo sets the end date but no IsKnown flag, unlike validFrom below.
                permission.EndValidityDate = att.Value
            End If
            If attr.Key = "validFrom" Then
                Dim att As PermissionService.DateTimeAttributeValue = CType(attr.Value, PermissionService.DateTimeAttributeValue)
                permission.StartValididityDate = att.Value
                permission.IsKnownStartValididityDate = True
            End If
            If attr.Key = "depot" Then
                Dim att As PermissionService.BooleanAttributeValue = CType(attr.Value, PermissionService.BooleanAttributeValue)
                permission.IsDeposit = att.Value
            End If
            ' For example, key "daysRemaining" with value 5 gives TicketUnitValue 5 and unit Day.
            ' An unlisted key such as "xRemaining" sets the value but leaves TicketUnit unchanged.
            If attr.Key.EndsWith("Remaining") Then
                Dim att As PermissionService.LongAttributeValue = CType(attr.Value, PermissionService.LongAttributeValue)
                ' CInt throws OverflowException for counts beyond the Integer range.
                permission.TicketUnitValue = CInt(att.Value)
                Select Case attr.Key
                    Case "hoursRemaining"
                        permission.TicketUnit = PermissionService.ValueUnitEnum.Hour
                    Case "daysRemaining"
                        permission.TicketUnit = PermissionService.ValueUnitEnum.Day
                    Case "ridesRemaining"
                        ' "ridesRemaining" maps to ValuePoint, not Usage; usage counts come from
                        ' "usageRemaining".
                        permission.TicketUnit = PermissionService.ValueUnitEnum.ValuePoint
                    Case "pointsRemaining"
                        permission.TicketUnit = PermissionService.ValueUnitEnum.Point
                    Case "usageRemaining"
                        permission.TicketUnit = PermissionService.ValueUnitEnum.Usage
                    Case "yearsRemaining"
                        permission.TicketUnit = PermissionService.ValueUnitEnum.Year
                    Case "monthsRemaining"
                        permission.TicketUnit = PermissionService.ValueUnitEnum.Month
                    Case "weeksRemaining"
                        permission.TicketUnit = PermissionService.ValueUnitEnum.Week
                    Case "minutesRemaining"
                        permission.TicketUnit = PermissionService.ValueUnitEnum.Minute
                    Case "seasonsRemaining"
                        permission.TicketUnit = PermissionService.ValueUnitEnum.Season
                End Select
            End If
        Next attr
    End Sub

    ''' <summary>
    ''' Reads permissions for a carrier given only as its id text, with no layers. The first
    ''' contractor that returns a valid view supplies the permission, then orders complete or remove
    ''' it. Exceptions become a failed RequestStatus with the GetKCPermError message, as in
    ''' GetKeycardPermissions.
    ''' </summary>
    Public Shared Function GetPermissions(ByVal CompanyCode As String, ByVal DatacarrierId As String) As PermissionResponseView
        Dim returnValue As New PermissionResponseView()
        logFile.LogSection("GetPermissions: Start")
        Try
            returnValue.Permissions = New GPermissionCollection()
            Dim permissionViews As New GGenericCollection(Of DTAPermissionView)()
            ' The same id text is parsed again by GetPermissionFromLayerWithoutLayers for the
            ' permission service. This copy is the sales-service form used for the order search.
            Dim descriptor As SalesService.Identification = GetSalesServiceDataCarrierDescriptor(New DataCarrierIdView(DatacarrierId))
            ' The collection was created just above, so this block always runs.
            If permissionViews.Count = 0 Then
                Dim permission As DTAPermissionView = GetPermissionFromLayerWithoutLayers(CompanyCode, DatacarrierId)
                If Not permission Is Nothing Then
                    permissionViews.Add(permission, permission.AccessControlPermId)
                End If
            End If
            GetPermissionViewsFromOrders(CompanyCode, descriptor, permissionViews)
            If Not permissionViews Is Nothing AndAlso permissionViews.Count > 0 Then
                returnValue.Permissions.AddRange(permissionViews.ToArray)
            End If
            returnValue.RequestStatus = New ValidationView(True)
        Catch e As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, GGlobal.GetPermissionMessage(GGlobal.PermissionMessageEnum.GetKCPermError))
            logFile.Log(TraceLevel.TRACE_ERROR, e.ToString)
            returnValue.RequestStatus = New ValidationView(False, GGlobal.GetPermissionMessage(GGlobal.PermissionMessageEnum.GetKCPermError))
        End Try
        logFile.LogSection("GetPermissions: End")
        Return returnValue

    End Function

    ''' <summary>
    ''' Builds a permission-service carrier from the id text alone: a generic identification in
    ''' ReadOnlyModeForCoder, a chip descriptor otherwise, and no layers. It tries contractors in
    ''' GetContractorsId order and returns the first view with a non-empty Id, or Nothing when no
    ''' contractor has one.
    ''' </summary>
    Private Shared Function GetPermissionFromLayerWithoutLayers(ByVal Companycode As String, ByVal DatacarrierId As String) As DTAPermissionView

        Dim datacarrier As New PermissionService.DataCarrier()
        If GGlobal.GGSDC.CommonConfig.ReadOnlyModeForCoder Then
            Dim gs As New GSDControl.GenericIdentification(DatacarrierId)
            Dim gi As New PermissionService.GenericIdentification()
            gi.Identificator = gs.Identificator
            gi.Type = gs.Type
            datacarrier.Identification = gi
        Else
            Dim dciv As New DataCarrierIdView(DatacarrierId)
            Dim descriptor As New PermissionService.DataCarrierDescriptor()
            With descriptor
                ' The chip type travels as its integer text; for example, chip type 1 becomes "1".
                .ChipId = CInt(dciv.ChipType).ToString()
                .SerialNumber = dciv.SerialNumber
                .LuhnNumber = dciv.LuhnNumber
            End With
            datacarrier.Identification = descriptor
        End If

        For Each contractorId In GDataProxy.GetContractorsId(Companycode)
            Dim permission = GetPermissionViewFromLayer(Companycode, contractorId, Nothing, datacarrier)
            If Not permission Is Nothing AndAlso Not String.IsNullOrEmpty(permission.Id) Then
                Return permission
            End If
        Next contractorId

        Return Nothing

    End Function

    ''' <summary>
    ''' Cancels through the known contractor when the view is a DTAPermissionView carrying a
    ''' ContractorId. Otherwise every contractor of the company is tried with the permission id and
    ''' data-carrier id. Any exception gives a failed ValidationView without a message.
    ''' </summary>
    Public Shared Function CancelPermission(ByVal CompanyCode As String, ByVal Permission As PermissionView) As ValidationView
        logFile.LogSection("CancelPermission: Start")
        Try
            Dim result As ValidationView
            If TypeOf Permission Is DTAPermissionView AndAlso Not String.IsNullOrEmpty(CType(Permission, DTAPermissionView).ContractorId) Then
                result = CancelPermissionForKnownContractor(CompanyCode, CType(Permission, DTAPermissionView))
            Else
                ' Plain PermissionView objects, and DTAPermissionViews without a contractor, take
                ' this route.
                result = CancelPermissionForUnknownContractor(CompanyCode, Permission.Id, Permission.DataCarrierId)
            End If
            logFile.LogSection("CancelPermission: End")
            Return result
        Catch ex As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, ex.ToString)
            logFile.LogSection("CancelPermission: End")
            Return New ValidationView(False)
        End Try
    End Function

    ''' <summary>
    ''' Always searches all contractors. Unlike CancelPermission, a failure returns the exception
    ''' message in the ValidationView.
    ''' </summary>
    Public Shared Function CancelPermissionById(ByVal CompanyCode As String, ByVal DataCarrier As DataCarrierIdView, ByVal PermissionId As String, ByVal EndDate As DateTime) As ValidationView
        logFile.LogSection("CancelPermissionById: Start")
        Try
            Dim result As ValidationView = CancelPermissionForUnknownContractor(CompanyCode, PermissionId, DataCarrier)
            logFile.LogSection("CancelPermissionById: End")
            Return result
        Catch ex As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, ex.ToString)
            logFile.LogSection("CancelPermissionById: End")
            Return New ValidationView(False, ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' Builds the sales-service identification from the view's DataCarrierId according to mode,
    ''' then cancels through that one contractor. DataCarrierId is converted to
    ''' GenericIdentification or DataCarrierIdView depending on mode; a view holding the other type
    ''' throws, which CancelPermission reports as failure.
    ''' </summary>
    Private Shared Function CancelPermissionForKnownContractor(ByVal companyCode As String, ByVal permissionView As DTAPermissionView) As ValidationView
        If Not String.IsNullOrEmpty(permissionView.ContractorId) Then
            Dim contractor As GContractorCatalogue = GDataProxy.GetContractorByContractorId(companyCode, permissionView.ContractorId)
            Dim identification As SalesService.Identification
            If GGlobal.GGSDC.CommonConfig.ReadOnlyModeForCoder Then
                Dim dscid As GSDControl.GenericIdentification = permissionView.DataCarrierId
                identification = New SalesService.GenericIdentification() With {.Identificator = dscid.Identificator, .Type = dscid.Type}
            Else
                Dim dscid As DataCarrierIdView = permissionView.DataCarrierId
                ' Goes through RFDataCarrierDescriptor so that
                ' GetSalesServiceDataCarrierDescriptor rebuilds the "chip-serial" text and derives
                ' the Luhn number.
                Dim descriptor As New RFDataCarrierDescriptor(dscid.ChipType, dscid.SerialNumber)
                identification = GetSalesServiceDataCarrierDescriptor(descriptor)
            End If
            If CancelContractorTicketItem(contractor, permissionView.Id, identification) Then
                Return New ValidationView(True)
            End If
        End If
        Return New ValidationView(False)
    End Function

    ''' <summary>
    ''' Tries contractors in GetContractors order and stops at the first successful cancellation. A
    ''' contractor without a match returns False and the next is tried. An exception from the sales
    ''' service ends the search and reaches the caller's Catch.
    ''' </summary>
    Private Shared Function CancelPermissionForUnknownContractor(ByVal companyCode As String, ByVal permissionId As String, ByVal datacarrier As GSDControl.Identification) As ValidationView
        For Each contractor As GContractorCatalogue In GDataProxy.GetContractors(companyCode)
            If CancelContrTicketItem(contractor, permissionId, datacarrier) Then
                Return New ValidationView(True)
            End If
        Next contractor
        Return New ValidationView(False)
    End Function

    ''' <summary>
    ''' Turns the device identification into a sales-service identification, then cancels. Chip
    ''' views become chip descriptors. Barcode views become an Interleaved 2 of 5 barcode
    ''' identification and go straight to CancelTicketItem. Any other identification is treated as a
    ''' GenericIdentification, and Nothing leaves the filter without an identification. In every
    ''' case permissionId goes into the filter's serial-number slot and is compared with ticket
    ''' items' PermissionSerialNumber.
    ''' </summary>
    Private Shared Function CancelContrTicketItem(ByVal contractor As GContractorCatalogue, ByVal permissionId As String, ByVal datacarrier As GSDControl.Identification) As Boolean
        If Not datacarrier Is Nothing Then
            Dim identification As SalesService.Identification
            If TypeOf datacarrier Is DataCarrierIdView Then
                Dim dscid As GSDControl.DataCarrierIdView = CType(datacarrier, GSDControl.DataCarrierIdView)
                If dscid.ChipType <> GDevice.GDeclaration.EChipType.ECT_BARCODE Then
                    Dim descriptor As New RFDataCarrierDescriptor(dscid.ChipType, dscid.SerialNumber)
                    identification = GetSalesServiceDataCarrierDescriptor(descriptor)
                    Return CancelContractorTicketItem(contractor, permissionId, identification)
                Else
                    ' GetBarcodeIdentificator substitutes a fixed identificator when the serial
                    ' number is empty.
                    Dim barcodeIdentification As SalesService.BarcodeIdentification = GetSalesServiceBarcodeIdentification(dscid.SerialNumber)
                    Dim filter As New OrderFilter(contractor, barcodeIdentification, permissionId)
                    Return CancelTicketItem(contractor, filter)
                End If
            Else
                ' Any Identification that is not a DataCarrierIdView must be a
                ' GenericIdentification, or CType throws.
                Dim dscid As GSDControl.GenericIdentification = CType(datacarrier, GSDControl.GenericIdentification)
                identification = New SalesService.GenericIdentification() With {.Identificator = dscid.Identificator, .Type = dscid.Type}
                Return CancelContractorTicketItem(contractor, permissionId, identification)
            End If
        Else
            Return CancelContractorTicketItem(contractor, permissionId, Nothing)
        End If
    End Function

    ''' <summary>
    ''' permissionId becomes the filter's permission serial number, so ticket items are matched by
    ''' serial.
    ''' </summary>
    Private Shared Function CancelContractorTicketItem(ByVal contractor As GContractorCatalogue, ByVal permissionId As String, ByVal identification As SalesService.Identification) As Boolean
        Dim filter As New OrderFilter(contractor, identification, permissionId)
        Return CancelTicketItem(contractor, filter)
    End Function

    ''' <summary>
    ''' Succeeds in two cases: the first matching ticket item was already canceled (no service call
    ''' is made), or the service answers with a non-empty CancelationOrderId. Returns False when no
    ''' matching ticket item exists. Exceptions from the sales service propagate to the caller.
    ''' </summary>
    Private Shared Function CancelTicketItem(ByVal contractor As GContractorCatalogue, ByVal filter As OrderFilter) As Boolean
        Dim sales As SalesService.TorvozoSalesServicev16 = GAccessControlDTA.GetSalesService()
        Dim AlreadyCanceled As Boolean
        ' AlreadyCanceled is filled ByRef and must be read before the request, because a canceled
        ' item also yields a Nothing request.
        Dim request As SalesService.CancelTicketOrderItemsRequest = GetCancelTicketOrderItemsRequest(filter, AlreadyCanceled)
        If AlreadyCanceled Then
            logFile.Log(TraceLevel.TRACE_WARNING, "Item is already canceled")
            Return True
        End If
        If Not request Is Nothing Then
            Dim response As SalesService.CancelTicketOrderItemsResponse = sales.CancelTicketOrderItems(request)
            If Not response Is Nothing AndAlso Not String.IsNullOrEmpty(response.CancelationOrderId) Then
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Walks the filtered orders, their matching ticket order items and their matching ticket
    ''' items, and stops at the first ticket item found. A canceled item sets AlreadyCanceled and
    ''' returns Nothing. Otherwise it returns a request cancelling exactly that ticket item. Nothing
    ''' without AlreadyCanceled means nothing matched.
    ''' </summary>
    Private Shared Function GetCancelTicketOrderItemsRequest(ByVal filter As OrderFilter, ByRef AlreadyCanceled As Boolean) As SalesService.CancelTicketOrderItemsRequest
        Dim returnValue As SalesService.CancelTicketOrderItemsRequest = Nothing
        Dim filteredOrders As List(Of SalesService.Order) = GetFilteredOrders(filter)
        ' Set after GetFilteredOrders, so the flag is False on every path that does not find a
        ' canceled item.
        AlreadyCanceled = False
        If Not filteredOrders Is Nothing AndAlso filteredOrders.Count > 0 Then
            For Each order As SalesService.Order In filteredOrders
                Dim ticketOrderItems As List(Of SalesService.TicketOrderItem) = ExtractTicketOrderItemsFromOrder(order, filter)
                For Each ticketOrderItem As SalesService.TicketOrderItem In ticketOrderItems
                    Dim ticketItems As List(Of SalesService.TicketItem) = ExtractTicketItemsFromTicketOrderItem(ticketOrderItem, filter)
                    If ticketItems.Count > 0 Then
                        Dim ticketItem As SalesService.TicketItem = ticketItems(0)
                        If IsTicketItemCanceled(ticketItem) Then
                            AlreadyCanceled = True
                            Return Nothing
                        End If
                        returnValue = New SalesService.CancelTicketOrderItemsRequest()
                        With returnValue
                            .OrderId = order.Id
                            .OrderItemId = ticketOrderItem.Id
                            .TicketItemIdList = New String() {ticketItem.Id}
                            ' The order item's unit price is sent back unchanged as the corrected
                            ' unit price.
                            .CorrectedOrderItemUnitPrice = ticketOrderItem.UnitPrice
                        End With
                        Return returnValue
                    End If
                Next ticketOrderItem
            Next order
        End If
        Return Nothing
    End Function

#End Region

#End Region

#Region "Cancel keycard workflow"

    ''' <summary>
    ''' Cancels every ticket code of the request whose PermissionUPID matches a permission found on
    ''' the card, then writes the card. Without layers, each contractor is asked with the bare
    ''' carrier. With layers, each layer is asked against each contractor, and a matching layer is
    ''' marked for deletion. Any failed cancellation sets RS_UNKNOWN_ERROR and returns False before
    ''' the card is written. A BLLException with BE_BADKEY sets RS_BAD_CARD; other BLLError values
    ''' leave the status unchanged, and the function ends with the Boolean default False.
    ''' </summary>
    Public Shared Function CancelKeycard(ByVal Request As GRequest, ByVal BLLDevice As BLLDevice, ByVal DataCarrier As RFDataCarrier) As Boolean
        logFile.LogSection("CancelKeycard: Start")
        logFile.Log(TraceLevel.TRACE_STANDARD, "Datacarrier Descriptor OK! SerialNumberToCheck: " & Request.SerialNumberToCheck.Value & ". DataCarrierDescriptor: " & DataCarrier.Descriptor.ToString)

        Try
            Dim service As SalesService.TorvozoSalesServicev16 = GAccessControlDTA.GetSalesService()
            Dim permission As DTAPermissionView
            ' Built once from the card's descriptor and used for every cancellation, whichever
            ' layer the permission was found on.
            Dim descriptor As SalesService.Identification = GetSalesServiceDataCarrierDescriptor(DataCarrier.Descriptor)
            ' The request records the card being cancelled before any service call.
            Request.SerialNumber.Value = DataCarrier.Descriptor.ToString
            'Get tickets to cancel
            If DataCarrier.Layers Is Nothing OrElse DataCarrier.Layers.Length = 0 Then
                'no layers found: try to search permission with datacarrier only
                For Each contractor As GContractorCatalogue In GDataProxy.GetContractors(Request.CompanyCode.Value)
                    ' A contractor without the permission is logged and the loop moves on to the
                    ' next contractor; a cancellation that throws fails the whole call.
                    Try
                        ' Converts the card, whose layer list is empty on this branch, into a
                        ' permission-service carrier for each contractor.
                        Dim permDataCarrier As PermissionService.DataCarrier = GetDataCarrier(DataCarrier)
                        permission = GetPermissionViewFromLayer(Request.CompanyCode.Value, contractor.ContractorId.Value, Nothing, permDataCarrier)
                        ' permission is declared outside the loop but reassigned by every lookup,
                        ' so the exception filter below tests the current contractor's result, not
                        ' an earlier one.
                        logFile.Log(TraceLevel.TRACE_STANDARD, "Permission found Id [" & permission.Id & "]")
                        For Each rTicketCode As GRTicketCode In Request.RTicketsCodes
                            ' Only ticket codes whose PermissionUPID equals the permission's Id
                            ' are cancelled; codes that match no permission on the card are left
                            ' untouched.
                            If rTicketCode.PermissionUPID = permission.Id Then
                                If Not CancelContractorTicketItem(contractor, permission.Id, descriptor) Then
                                    Request.Status = GDevice.GDeclaration.ERequestStatus.RS_UNKNOWN_ERROR
                                    logFile.Log(TraceLevel.TRACE_ERROR, "UnknownError")
                                    logFile.LogSection("CancelKeycard: End")
                                    Return False
                                Else
                                    logFile.Log(TraceLevel.TRACE_STANDARD, "Cancel DTA OK!")
                                End If
                            End If
                        Next rTicketCode
                    Catch ex As Exception When permission Is Nothing
                        logFile.Log(TraceLevel.TRACE_ERROR, ex.ToString)
                    End Try
                Next contractor
            Else
                For Each layer As RFLayer In DataCarrier.Layers
                    For Each contractor As GContractorCatalogue In GDataProxy.GetContractors(Request.CompanyCode.Value)
                        Try
                            ' The per-layer overload sends only this layer, so each permission is
                            ' looked up per layer and contractor.
                            permission = GetPermissionViewFromLayer(Request.CompanyCode.Value, contractor.ContractorId.Value, layer, DataCarrier.Descriptor)
                            For Each rTicketCode As GRTicketCode In Request.RTicketsCodes
                                If rTicketCode.PermissionUPID = permission.Id Then
                                    ' Marking happens before the cancellation. If the cancellation
                                    ' fails, the method returns before UpdateDataCarrier, so the
                                    ' mark never reaches the card.
                                    layer.MarkLayerForDeletion()
                                    If Not CancelContractorTicketItem(contractor, permission.Id, descriptor) Then
                                        Request.Status = GDevice.GDeclaration.ERequestStatus.RS_UNKNOWN_ERROR
                                        logFile.Log(TraceLevel.TRACE_ERROR, "UnknownError")
                                        logFile.LogSection("CancelKeycard: End")
                                        Return False
                                    Else
                                        logFile.Log(TraceLevel.TRACE_STANDARD, "Cancel DTA OK!")
                                    End If
                                End If
                            Next rTicketCode
                        Catch e As Exception When permission Is Nothing
                            logFile.Log(TraceLevel.TRACE_ERROR, e.ToString)
                        End Try
                    Next contractor
                Next layer
            End If
            'Delete all layers
            logFile.Log(TraceLevel.TRACE_STANDARD, "Delete Layer Starting.")
            ' Writes the marked deletions to the card. This also runs when no layer was marked,
            ' for example for a card without layers.
            BLLDevice.UpdateDataCarrier(DataCarrier)
            logFile.Log(TraceLevel.TRACE_STANDARD, "Delete Layer OK.")
            logFile.LogSection("CancelKeycard: End")
            Return True
        Catch e As BLLException
            Dim exerror As BLLError = e.BllError
            Select Case exerror
                Case BLLError.BE_BADKEY
                    Request.Status = GDevice.GDeclaration.ERequestStatus.RS_BAD_CARD
                    logFile.Log(TraceLevel.TRACE_ERROR, "Bad or missing keycard")
                    logFile.LogSection("CancelKeycard: End")
                    Return False
            End Select
        Catch e As Exception
            Request.Status = GDevice.GDeclaration.ERequestStatus.RS_UNKNOWN_ERROR
            logFile.Log(TraceLevel.TRACE_ERROR, e.ToString)
            logFile.LogSection("CancelKeycard: End")
            Return False
        End Try

    End Function

#End Region

#Region "Encode Keycard workflow"
    ''' <summary>
    ''' Encodes permissions for tickets already reserved in a sales order. Only ticket codes
    ''' carrying a ticket item with an id, whose ticket is a controlled product, get a permission
    ''' created from the reserved ticket item for the current card. When the service returns layers,
    ''' they are applied and written, and production is committed after the write. When it returns
    ''' none, production is committed at once. Each handled ticket code records the permission's id
    ''' and serial number.
    ''' </summary>
    Private Shared Sub EncodeKeycardForReservedTicket(ByVal BLLDevice As IDataCarrierUpdater, ByVal dc As RFDataCarrier, ByVal deviceRequest As GRequest)

        For Each CodeTicket As GRTicketCode In deviceRequest.RTicketsCodes

            If Not CodeTicket.TicketItem Is Nothing AndAlso Not String.IsNullOrEmpty(CodeTicket.TicketItem.Id) Then

                ' Looked up by company and ticket code only, without the request's price group
                ' used in EncodeKeycard_.
                Dim Ticket As GData.GTicket = GData.GDataProxy.GetTicket(New GBasic.GTicketCodeUsage(deviceRequest.CompanyCode.Value, CodeTicket.TicketCode))
                If GDataProxy.GetProductObjectType(Ticket) = GAccessControlDTA.ProductObjectTypeEnum.ControlledProduct Then
                    ' GetDataCarrier(dc) is rebuilt for every ticket code, so later tickets see
                    ' the layers already applied to dc for earlier ones.
                    Dim response As PermissionService.CreatePermissionForReservedTicketResponse = CreatePermissionForReservedTicket(CodeTicket.TicketItem, GetDataCarrier(dc))

                    If Not response.DataCarrier.Layers Is Nothing AndAlso response.DataCarrier.Layers.Length > 0 Then
                        ' Only the request's main ticket code sets the request's end date and the
                        ' printed end-date fields.
                        If CodeTicket.TicketCode = deviceRequest.TicketCode.Value Then

                            'Set end date to request
                            deviceRequest.StopValidityDate.Value = response.Permission.ValidTo

                            'Get end date minus field
                            For Each field As GRField In deviceRequest.RFields
                                ' MakeEndDatePrintable writes the permission's ValidTo into the
                                ' field text in the field's display format.
                                If field.FieldType = GDevice.GDeclaration.EFieldType.FieldMinusEndDate Then
                                    field.Info = MakeEndDatePrintable(field, response.Permission.ValidTo)
                                End If
                            Next field
                        End If
                        ' ReservedOrder True makes UpdateDataCarrier commit the ticket production
                        ' after the card write succeeds. If either the write or the commit throws,
                        ' the permission is revoked.
                        UpdateDataCarrier(BLLDevice, dc, response.DataCarrier, response.Permission.Id, True, deviceRequest)
                    Else
                        ' With no layers returned there is no card write, so production is
                        ' committed right away and the revoke path does not apply.
                        CommitTicketProduction(response.Permission.Id)
                    End If

                    CodeTicket.PermissionUPID = response.Permission.Id
                    CodeTicket.PermissionSerialNumber = response.Permission.SerialNumber
                End If
            End If
        Next CodeTicket
    End Sub

    Private Shared Function CreatePermissionForReservedTicket(ByVal TicketItem As GDevice.GTicketItem, ByVal dataCarrier As PermissionService.DataCarrier) As PermissionService.CreatePermissionForReservedTicketResponse

        Dim request As New PermissionService.CreatePermissionForReservedTicketRequest()
        'Set Ticket item Id
        request.TicketItemId = TicketItem.Id
        ' The ticket item's Version is sent along with its id.
        request.Version = TicketItem.Version
        'Set datacarrier
        request.DataCarrier = dataCarrier

        Return GAccessControlDTA.GetPermissionService.CreatePermissionForReservedTicket(request)

    End Function

    ''' <summary>
    ''' Creates the barcode permission for a reserved ticket and commits its production.
    ''' Request.Status is changed to RS_ENCODE_ERROR only if nothing deeper already changed it, so a
    ''' more specific status set during creation survives. Any exception, including one from the
    ''' commit, gives an Error view without print data.
    ''' </summary>
    Friend Shared Function CreateBarcodePermissionForReservedTicket(ByVal request As GRequest) As CreateBarcodePermissionsView

        Dim storedStatus As GDevice.GDeclaration.ERequestStatus = request.Status

        logFile.LogSection("CreateBarcodePermissionForReservedTicket: Start")
        Try
            Dim barcodePrintData As GRField = Nothing
            Dim PermissionId As String = CreateBarcodePermissions(request, barcodePrintData, True)
            logFile.LogSection("CreateBarcodePermissionForReservedTicket: End")

            ' Receives the id returned by CreateBarcodePermissions, which is the empty string when
            ' no ticket code produced a permission.
            CommitTicketProduction(PermissionId)
            Return New CreateBarcodePermissionsView(CreateBarcodePermissionsStatusEnum.Success, barcodePrintData)

        Catch e As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, e.ToString())

            If request.Status = storedStatus Then
                request.Status = GDevice.GDeclaration.ERequestStatus.RS_ENCODE_ERROR
                request.StatusText = e.Message
            End If

            logFile.LogSection("CreateBarcodePermissionForReservedTicket: End")
            Return New CreateBarcodePermissionsView(CreateBarcodePermissionsStatusEnum.Error)
        End Try

    End Function

#Region "UpdateReservedOrder"


    ''' <summary>
    ''' Searches reserved orders by voucher or confirmation number, including cancelations and
    ''' corrections. The search is restricted to the Pickup delivery mode and the first 50 rows. A
    ''' service exception is logged and gives Nothing.
    ''' </summary>
    Friend Shared Function GetReservedOrderByConfirmationOrVoucher(ByVal reservationNumber As String, ByVal isVoucher As Boolean) As SalesService.GetReservedOrdersResponse

        Dim request As New SalesService.GetReservedOrdersRequest()
        request.OrderSearchCriteria = New SalesService.OrderSearchCriteriaExt()
        Dim pagingRequest As New SalesService.OrderPagingRequest
        pagingRequest.BlockSize = 50
        pagingRequest.FirstRow = 0
        With request.OrderSearchCriteria
            'param delivery mode and ConfirmationOrVoucher
            .IncludeCancelationsAndCorrections = True
            ' Under the XmlSerializer Specified convention, the IncludeCancelationsAndCorrections
            ' value is sent only when this flag is True.
            .IncludeCancelationsAndCorrectionsSpecified = True
            If isVoucher Then
                .VoucherNumber = reservationNumber
            Else
                .ConfirmationNumber = reservationNumber
            End If
            ' Pickup is the only delivery mode listed in the criteria.
            .DeliveryMode = New SalesService.DeliveryModeEnum() {SalesService.DeliveryModeEnum.Pickup}
            .PagingRequest = pagingRequest
        End With

        Try

            Return GAccessControlDTA.GetSalesService.GetReservedOrders(request)

        Catch ex As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, ex.ToString())

            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Any exception, including one caused by a Nothing response, gives Nothing and is logged only
    ''' as a warning.
    ''' </summary>
    Private Shared Function GetOrder(ByVal OrderId As String) As SalesService.Order

        Dim request As New SalesService.GetOrderRequest()
        request.OrderId = OrderId
        Try
            Return GAccessControlDTA.GetSalesService.GetOrder(request).Order
        Catch ex As Exception
            logFile.Log(TraceLevel.TRACE_WARNING, ex.ToString())
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Replaces all identifications of a ticket item with the one barcode recorded for its
    ''' PermissionId. Ticket items without a PermissionId, or without an entry in the map, keep
    ''' theirs. The change is made on the object itself, which belongs to the order later sent back
    ''' by UpdateReservedOrder.
    ''' </summary>
    Private Shared Sub CopyBarcodeInfo(ByRef ti As SalesService.TicketItem, ByVal BCcol As Dictionary(Of String, DataCarrierIdView))

        If Not String.IsNullOrEmpty(ti.PermissionId) Then
            If BCcol.ContainsKey(ti.PermissionId) Then
                Dim barcodeId As New SalesService.BarcodeIdentification()
                barcodeId.Identificator = BCcol.Item(ti.PermissionId).SerialNumber
                ti.Identifications = New SalesService.Identification() {barcodeId}
            End If
        End If

    End Sub

    ''' <summary>
    ''' Maps PermissionId to a barcode view for every barcode id of every order item and of its
    ''' linked operations, one level deep. Entries without a PermissionId are skipped.
    ''' Dictionary.Add throws ArgumentException when the same PermissionId appears twice.
    ''' </summary>
    Private Shared Function MakeBarCodeCollection(ByVal Order As GOrder) As Dictionary(Of String, DataCarrierIdView)
        Dim Barcolist As New Dictionary(Of String, DataCarrierIdView)()

        For Each orderItem As GOrderItem In Order.OrderItems

            If Not orderItem.BarcodeIds Is Nothing Then

                For Each barid As GBarcodeId In orderItem.BarcodeIds
                    If Not String.IsNullOrEmpty(barid.PermissionId) Then
                        Barcolist.Add(barid.PermissionId, New DataCarrierIdView(GDevice.GDeclaration.EChipType.ECT_BARCODE, barid.SerialNumber))
                    End If
                Next

            End If

            If Not orderItem.LinkedOperations Is Nothing Then
                For Each linkedItem As GOrderItem In orderItem.LinkedOperations
                    If Not linkedItem.BarcodeIds Is Nothing Then
                        For Each barid As GBarcodeId In linkedItem.BarcodeIds
                            If Not String.IsNullOrEmpty(barid.PermissionId) Then
                                Barcolist.Add(barid.PermissionId, New DataCarrierIdView(GDevice.GDeclaration.EChipType.ECT_BARCODE, barid.SerialNumber))
                            End If
                        Next
                    End If
                Next
            End If

        Next

        Return Barcolist
    End Function

    ''' <summary>
    ''' Fetches the current order from the sales service and writes the barcode identifications into
    ''' its ticket items, at top level and one level of sub-items; package sub-items are not
    ''' visited. Returns Nothing when the order cannot be read or has no items, which
    ''' UpdateReservedOrder treats as nothing to update.
    ''' </summary>
    Private Shared Function GetAndUpdateOrder(ByRef Orderid As String, ByVal BCcol As Dictionary(Of String, DataCarrierIdView)) As SalesService.Order

        Dim Order As SalesService.Order = GetOrder(Orderid)

        If Order Is Nothing Then Return Nothing
        If Order.OrderItems Is Nothing Then Return Nothing

        If Order.OrderItems.Length = 0 Then Return Nothing

        For Each oITEM In Order.OrderItems

            If TypeOf oITEM Is SalesService.TicketOrderItem Then

                Dim TickOI As SalesService.TicketOrderItem = oITEM

                If Not TickOI.TicketItems Is Nothing Then
                    For Each TitemOi As SalesService.TicketItem In TickOI.TicketItems
                        CopyBarcodeInfo(TitemOi, BCcol)
                    Next
                End If

            End If

            If Not oITEM.OrderItems Is Nothing Then
                For Each OiL As SalesService.OrderItem In oITEM.OrderItems
                    If TypeOf OiL Is SalesService.TicketOrderItem Then

                        Dim TickOI As SalesService.TicketOrderItem = OiL

                        If Not TickOI.TicketItems Is Nothing Then
                            For Each TitemOi As SalesService.TicketItem In TickOI.TicketItems
                                CopyBarcodeInfo(TitemOi, BCcol)
                            Next
                        End If
                    End If
                Next
            End If

        Next
        Return Order
    End Function

    ''' <summary>
    ''' Sends the barcodes printed locally back to the reserved order on the sales service. Each
    ''' early exit reports success without calling the service: no items, no barcode with a
    ''' permission id, or order not found. Only a failed update call returns False, with the
    ''' exception message.
    ''' </summary>
    Friend Shared Function UpdateReservedOrder(ByVal Order As GOrder) As ValidationView

        If Order.OrderItems Is Nothing OrElse Order.OrderItems.Count = 0 Then Return New ValidationView(True)

        Dim Barcolist As Dictionary(Of String, DataCarrierIdView) = MakeBarCodeCollection(Order)

        If Barcolist.Count = 0 Then Return New ValidationView(True)

        Dim UpdateReservedRequest As New SalesService.UpdateReservedOrderRequest()
        UpdateReservedRequest.Order = GetAndUpdateOrder(Order.Id, Barcolist)

        If UpdateReservedRequest.Order Is Nothing Then Return New ValidationView(True)

        Dim response As New SalesService.UpdateReservedOrderResponse()

        Try
            GAccessControlDTA.GetSalesService.UpdateReservedOrder(UpdateReservedRequest)
        Catch ex As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, ex.ToString())
            Return New ValidationView(False, ex.Message)
        End Try
        Return New ValidationView(True)
    End Function

#End Region

    ''' <summary>
    ''' A missing order or order id counts as success with nothing to commit.
    ''' </summary>
    Friend Shared Function CommitReservedOrder(ByVal Order As GOrder) As ValidationView
        If Order Is Nothing Then Return New ValidationView(True)
        If String.IsNullOrEmpty(Order.Id) Then Return New ValidationView(True)

        Return CommitReservedOrder(Order.Id)
    End Function

    ''' <summary>
    ''' Commits the reserved order on the sales service. An exception gives a failed ValidationView
    ''' carrying its message.
    ''' </summary>
    Private Shared Function CommitReservedOrder(ByVal OrderId As String) As ValidationView

        Dim commitReservedRequest As New SalesService.CommitReservedOrderRequest()
        commitReservedRequest.OrderId = OrderId
        Dim response As New SalesService.CommitReservedOrderResponse()

        Try
            GAccessControlDTA.GetSalesService.CommitReservedOrder(commitReservedRequest)
        Catch ex As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, ex.ToString())
            Return New ValidationView(False, ex.Message)
        End Try
        Return New ValidationView(True)
    End Function

    ''' <summary>
    ''' Validates a reserved order before encoding and returns the first problem found. A string
    ''' attribute APS_ConformityStatus equal to "Blocked" (case-sensitive) rejects the order
    ''' outright. Only items whose SalesStatus is specified and Reserved are counted and checked:
    ''' ticket items as main products with one level of sub-items, and packages with their sub-items
    ''' plus one further level. Deeper nesting gives ErrTooComplex, as does a package item with
    ''' OrderItems or a ticket item below a package sub-item. An order with no reserved item gives
    ''' ErrEmptyReservedOrder.
    ''' </summary>
    Friend Shared Function CheckOrder(ByVal companyCode As String, ByVal ReservedOrder As SalesService.Order) As GetOrderError

        If ReservedOrder Is Nothing Then Return GetOrderError.ErrNoExist

        Dim result As GetOrderError
        Dim UseItems As Integer = 0

        If Not ReservedOrder.Attributes Is Nothing AndAlso ReservedOrder.Attributes.Length > 0 Then
            For Each ROattr As SalesService.Attribute In ReservedOrder.Attributes

                If ROattr.Key = "APS_ConformityStatus" AndAlso TypeOf ROattr.Value Is SalesService.StringAttributeValue Then
                    Dim sat As SalesService.StringAttributeValue = ROattr.Value
                    If sat.Value = "Blocked" Then Return GetOrderError.ErrBlockedReservedOrder
                End If

            Next
        End If

        For Each orderItem As SalesService.OrderItem In ReservedOrder.OrderItems
            If orderItem.SalesStatusSpecified AndAlso orderItem.SalesStatus = SalesService.SalesStatusEnum.Reserved Then
                ' Counted before the checks, so a single reserved item that fails a check returns
                ' its own error rather than ErrEmptyReservedOrder.
                UseItems = UseItems + 1
                If TypeOf orderItem Is SalesService.TicketOrderItem Then
                    ' Only the top-level ticket item is checked as a main product (price group and
                    ' printability); sub-items get the lighter check.
                    result = CheckProduct(companyCode, orderItem, True)
                    If result <> GetOrderError.Success Then Return result
                    If Not orderItem.OrderItems Is Nothing AndAlso orderItem.OrderItems.Length > 0 Then
                        For Each subItem As SalesService.OrderItem In orderItem.OrderItems
                            result = CheckProduct(companyCode, subItem, False)
                            If result <> GetOrderError.Success Then Return result
                            ' A sub-item with its own sub-items makes the order too deep to
                            ' handle.
                            If Not subItem.OrderItems Is Nothing AndAlso subItem.OrderItems.Length > 0 Then
                                Return GetOrderError.ErrTooComplex
                            End If
                        Next subItem
                    End If
                ElseIf TypeOf orderItem Is SalesService.PackageOrderItem Then
                    Dim package As SalesService.PackageOrderItem = CType(orderItem, SalesService.PackageOrderItem)
                    result = CheckPackage(companyCode, package)
                    If result <> GetOrderError.Success Then Return result
                    If Not orderItem.OrderItems Is Nothing AndAlso orderItem.OrderItems.Length > 0 Then
                        Return GetOrderError.ErrTooComplex
                    End If
                    For Each packSubI As SalesService.OrderItem In package.PackageOrderSubItems
                        result = CheckProduct(companyCode, packSubI, False)
                        If result <> GetOrderError.Success Then Return result
                        If Not packSubI.OrderItems Is Nothing AndAlso packSubI.OrderItems.Length > 0 Then
                            For Each packSubISub As SalesService.OrderItem In packSubI.OrderItems
                                ' Below a package sub-item, a ticket order item is refused, while
                                ' other item kinds are checked as products.
                                If TypeOf packSubISub Is SalesService.TicketOrderItem Then
                                    Return GetOrderError.ErrTooComplex
                                End If
                                result = CheckProduct(companyCode, packSubISub, False)
                                If result <> GetOrderError.Success Then Return result
                            Next
                        End If
                    Next
                End If

            End If

        Next

        If UseItems = 0 Then
            ' Records a warning on the shared GB error object before returning the code.
            GGlobal.GB.Error.InitWithString("Order [" & ReservedOrder.Id & "] is empty", GBasic.GDeclaration.EErrorLevel.WARNING, "GMPermission", "CheckOrder")
            Return GetOrderError.ErrEmptyReservedOrder
        End If

        Return GetOrderError.Success

    End Function

    ''' <summary>
    ''' Checks a package item against the company's local data. A price category is looked up if
    ''' given but need not resolve. A consumer category, if given, must resolve. The product id must
    ''' be present and known for that consumer category and price group, and the quantity must not
    ''' be negative.
    ''' </summary>
    Private Shared Function CheckPackage(ByVal companyCode As String, ByVal OrderItem As SalesService.PackageOrderItem) As GetOrderError
        If OrderItem Is Nothing Then Return GetOrderError.ErrNoExist

        Dim priceCategory As GPriceGroup = Nothing
        If Not String.IsNullOrEmpty(OrderItem.PriceCategoryId) Then

            ' A price category that does not resolve leaves priceCategory Nothing, so the product
            ' lookup runs without a price group code.
            priceCategory = GDataProxy.GetPriceCategory(companyCode, OrderItem.PriceCategoryId)
        End If
        If Not String.IsNullOrEmpty(OrderItem.ConsumerCategoryId) Then
            Dim consumerCategory As GCustomerType = GDataProxy.GetConsumerCategory(companyCode, OrderItem.ConsumerCategoryId)
            If consumerCategory Is Nothing Then
                GGlobal.GB.Error.InitWithString("CustomerCategory [" & OrderItem.ConsumerCategoryId & "] not found", GBasic.GDeclaration.EErrorLevel.INFORMATION, "GMPermission", "CheckProduct")
                Return GetOrderError.ErrConsumerCategoryNotFound
            End If
        End If
        If String.IsNullOrEmpty(OrderItem.ProductId) Then
            Return GetOrderError.ErrProductNotFound
        End If
        ' priceCategory?.Code.Value gives Nothing when no price category was found.
        If GDataProxy.GetProduct(companyCode, OrderItem.ProductId, OrderItem.ConsumerCategoryId, priceCategory?.Code.Value) Is Nothing Then
            GGlobal.GB.Error.InitWithString("Product [" & OrderItem.ProductId & "] not found", GBasic.GDeclaration.EErrorLevel.INFORMATION, "GMPermission", "CheckProduct")
            Return GetOrderError.ErrProductNotFound
        End If

        ' Quantity is converted with CDec. For example, -1 gives ErrTooComplex and 0 passes.
        If CDec(OrderItem.Quantity) < 0 Then
            GGlobal.GB.Error.InitWithString("Unmanaged quantity (" & OrderItem.Quantity.ToString & ")", GBasic.GDeclaration.EErrorLevel.INFORMATION, "GMPermission", "CheckProduct")
            Return GetOrderError.ErrTooComplex
        End If

        Return GetOrderError.Success

    End Function

    ''' <summary>
    ''' Checks one order item. The product must exist in some local catalogue for its product,
    ''' consumer and price category, and the quantity must not be negative. A ticket order item must
    ''' hold exactly Quantity ticket items; for example, Quantity 3 with 2 ticket items gives
    ''' ErrUnconsistantQuantity. Main products must also have a price group and, when printable, a
    ''' printing format.
    ''' </summary>
    Private Shared Function CheckProduct(ByVal companyCode As String, ByVal OrderItem As SalesService.OrderItem, ByVal MainProd As Boolean) As GetOrderError
        If OrderItem Is Nothing Then Return GetOrderError.ErrNoExist

        Dim Ticket As GData.GTicket = GDataProxy.FindFirstProductFromAnyCatalog(OrderItem.ProductId, OrderItem.ConsumerCategoryId, OrderItem.PriceCategoryId)
        If Ticket Is Nothing Then
            GGlobal.GB.Error.InitWithString(String.Format("Product {0} / {1} / {2} not found", OrderItem.ProductId, OrderItem.ConsumerCategoryId, OrderItem.PriceCategoryId), GBasic.GDeclaration.EErrorLevel.INFORMATION, "GMPermission", "CheckProduct")
            Return GetOrderError.ErrProductNotFound
        End If
        If CDec(OrderItem.Quantity) < 0 Then
            GGlobal.GB.Error.InitWithString("Unmanaged quantity (" & OrderItem.Quantity.ToString & ")", GBasic.GDeclaration.EErrorLevel.INFORMATION, "GMPermission", "CheckProduct")
            Return GetOrderError.ErrTooComplex
        End If

        If TypeOf OrderItem Is SalesService.TicketOrderItem Then
            Dim nbTickets As Integer = CType(OrderItem, SalesService.TicketOrderItem).TicketItems.Length
            If nbTickets <> OrderItem.Quantity Then
                GGlobal.GB.Error.InitWithString("Wrong quantity (" & OrderItem.Quantity.ToString & " supposed, " & nbTickets & " found)", GBasic.GDeclaration.EErrorLevel.INFORMATION, "GMPermission", "CheckProduct")
                Return GetOrderError.ErrUnconsistantQuantity
            End If
        End If

        ' Sub-items stop here; price group and printability are checked for main products only.
        If MainProd = False Then Return GetOrderError.Success

        Dim PriceGroup As GPriceGroup = GData.GDataProxy.GetPriceGroup(Ticket.CompanyCode, New GBasic.GBString(Ticket.PriceGroupCode))
        If PriceGroup Is Nothing Then
            Return GetOrderError.ErrProductNotFound
        End If

        ' Non-printable tickets skip the printing-format check.
        If Ticket.Printable.Value Then
            If Not CheckPrintableProduct(Ticket, PriceGroup) Then
                GGlobal.GB.Error.InitWithString("Product [" & OrderItem.ProductId & "] is not printable", GBasic.GDeclaration.EErrorLevel.INFORMATION, "GMPermission", "CheckProduct")
                Return GetOrderError.ErrNotPrintable
            End If
        End If

        Return GetOrderError.Success

    End Function

    ''' <summary>
    ''' A ticket without a support code fails. Otherwise it needs a detail printing format for the
    ''' common printer type in the given price group.
    ''' </summary>
    Private Shared Function CheckPrintableProduct(ByVal ticket As GData.GTicket, ByVal pricat As GPriceGroup) As Boolean

        If String.IsNullOrEmpty(ticket.Support_Code.Value) Then Return False
        Dim pf As New GData.GPrintingFormat()
        Return ticket.FindPrintingFormatInPG(pricat, ticket.Support_CompanyCode, ticket.Support_Code, GDevice.GDeclaration.EPrinterType.PT_COMMON, GData.GDeclaration.EPFType.PF_DETAIL, pf)
    End Function

    ''' <summary>
    ''' Entry point for encoding a keycard. Only the Layers encoding mode does any work: layers are
    ''' cleaned first, then permissions are created either for reserved ticket items or for new
    ''' tickets. Other modes log the mode and still report success. On failure the request status
    ''' becomes RS_ENCODE_ERROR unless deeper code already set one, and known service messages are
    ''' mapped to more specific statuses. The thermalErase value returned to the caller is decided
    ''' by CleanLayers.
    ''' </summary>
    Public Shared Function EncodeKeycard(ByVal BLLDevice As IDataCarrierUpdater, ByVal dc As RFDataCarrier, ByVal Request As GRequest, ByVal AutoRecycle As Boolean, ByVal DeleteExpiredLevels As Boolean, ByVal IsBatch As Boolean, ByVal ForReservedTicket As Boolean) As EncodeKeycardResponseView
        ' Saved so the Catch can tell whether the failing code already set a specific status.
        Dim storedStatus As GDevice.GDeclaration.ERequestStatus = Request.Status
        Dim thermalErase As Boolean = False

        If ForReservedTicket Then
            logFile.LogSection("EncodeKeycardForReservedTicket: Start")
        Else
            logFile.LogSection("EncodeKeycard: Start")
        End If
        logFile.Log(TraceLevel.TRACE_STANDARD, "Datacarrier Descriptor OK! SerialNumberToCheck: " & Request.SerialNumberToCheck.Value & ". DataCarrierDescriptor: " & dc.Descriptor.ToString)

        Try
            Select Case GDataProxy.GetConfig.EncodingMode
                Case GSDControl.GAccessControl.EncodingModeEnum.Layers

                    ' Runs first, so layers are marked for deletion and thermalErase is decided
                    ' before any permission is created.
                    CleanLayers(dc, Request, AutoRecycle, DeleteExpiredLevels, IsBatch, thermalErase)

                    If ForReservedTicket Then
                        EncodeKeycardForReservedTicket(BLLDevice, dc, Request)
                    Else
                        EncodeKeycard_(BLLDevice, dc, Request)
                    End If

                Case Else
                    logFile.Log(TraceLevel.TRACE_STANDARD, String.Format("Encoding not managed for this encoding mode ({0})", GDataProxy.GetConfig.EncodingMode.ToString))
            End Select

            If ForReservedTicket Then
                logFile.LogSection("EncodeKeycardForReservedTicket: End")
            Else
                logFile.LogSection("EncodeKeycard: End")
            End If
            Return New EncodeKeycardResponseView(True, thermalErase)

        Catch e As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, e.ToString)

            If Request.Status = storedStatus Then
                Request.Status = GDevice.GDeclaration.ERequestStatus.RS_ENCODE_ERROR
                Request.StatusText = e.Message

                'Treat dta web service specific error messages
                'A web service error message format is invalid. The exception message should contains almost one stand value of SalesService.IdentificationValidationEnum 
                For Each IdentificationValidation As SalesService.IdentificationValidationEnum In [Enum].GetValues(GetType(SalesService.IdentificationValidationEnum))
                    ' The message is lower-cased and searched for each enum member's name in lower
                    ' case; the first match sets RS_TICKET_NOT_ALLOWED with the member name as
                    ' status text. IdentificationNotRegistered is excluded from this matching.
                    If IdentificationValidation <> SalesService.IdentificationValidationEnum.IdentificationNotRegistered AndAlso e.Message.ToLower.Contains(IdentificationValidation.ToString.ToLower) Then
                        Request.Status = GDevice.GDeclaration.ERequestStatus.RS_TICKET_NOT_ALLOWED
                        Request.StatusText = IdentificationValidation.ToString
                        Exit For
                    End If
                Next

                ' Checked after the enum loop, so these two messages override any match found
                ' there. Both keep the full exception message as status text.
                If e.Message.ToLower.Contains("Overwriting Is Not permitted".ToLower) Then
                    Request.Status = GDevice.GDeclaration.ERequestStatus.RS_BAD_WRITE
                    Request.StatusText = e.Message

                ElseIf e.Message.ToLower.Contains("LayerOccupiedException".ToLower) Then
                    Request.Status = GDevice.GDeclaration.ERequestStatus.RS_DATA_CARRIER_FULL
                    Request.StatusText = e.Message

                End If
            End If

            If ForReservedTicket Then
                logFile.LogSection("EncodeKeycardForReservedTicket: End")
            Else
                logFile.LogSection("EncodeKeycard: End")
            End If
            Return New EncodeKeycardResponseView(False)
        End Try
    End Function

    ''' <summary>
    ''' Creates a permission for each ticket code of the request whose ticket is a controlled
    ''' product, and applies the returned layers to the card. The variable attributes are built once
    ''' and sent with every permission. Only the main ticket code updates the request's end date and
    ''' printed end-date fields. Every handled code records the permission id and serial number.
    ''' </summary>
    Private Shared Sub EncodeKeycard_(ByVal BLLDevice As IDataCarrierUpdater, ByVal dc As RFDataCarrier, ByVal deviceRequest As GRequest)
        Dim varPoints As List(Of PermissionService.Attribute) = CheckVariablePoint(deviceRequest)

        For Each CodeTicket As GRTicketCode In deviceRequest.RTicketsCodes
            ' Unlike the reserved path, the ticket is looked up with the request's price group and
            ' company.
            Dim ticket As GTicket = GData.GDataProxy.GetTicket(New GBasic.GCodeAndCompany(deviceRequest.PriceGroupCode.Value, deviceRequest.CompanyCode.Value), New GBasic.GTicketCodeUsage(deviceRequest.CompanyCode.Value, CodeTicket.TicketCode))
            If GDataProxy.GetProductObjectType(ticket) = GAccessControlDTA.ProductObjectTypeEnum.ControlledProduct Then
                ' dc has already been changed by UpdateDataCarrier for earlier ticket codes, so
                ' each new request carries the current layers.
                Dim response As PermissionService.CreatePermissionResponse = CreatePermission(ticket, deviceRequest, GetDataCarrier(dc), varPoints)

                If Not response Is Nothing AndAlso Not response.Permission Is Nothing Then
                    If CodeTicket.TicketCode = deviceRequest.TicketCode.Value Then

                        'Set end date to request
                        deviceRequest.StopValidityDate.Value = response.Permission.ValidTo

                        'Get end date minus field
                        For Each field As GRField In deviceRequest.RFields
                            If field.FieldType = GDevice.GDeclaration.EFieldType.FieldMinusEndDate Then
                                field.Info = MakeEndDatePrintable(field, response.Permission.ValidTo)
                            End If
                        Next field
                    End If
                End If

                If Not response.DataCarrier.Layers Is Nothing AndAlso response.DataCarrier.Layers.Length > 0 Then
                    ' ReservedOrder False means no production commit. A failed write still revokes
                    ' the permission and rethrows, which ends the loop.
                    UpdateDataCarrier(BLLDevice, dc, response.DataCarrier, response.Permission.Id, False, deviceRequest)
                End If
                CodeTicket.PermissionUPID = response.Permission.Id
                CodeTicket.PermissionSerialNumber = response.Permission.SerialNumber

            End If
        Next CodeTicket

    End Sub

    ''' <summary>
    ''' Turns the request's more-info entries into variable permission attributes. Entries whose
    ''' more info is unknown or has no external reference are skipped. The external reference is
    ''' decoded into a contractor id and a concept id, used as AttributeTypeId and Key. The label
    ''' becomes a German localized name, and the value is converted by GetAttributeValue. Returns
    ''' Nothing when the request has no more infos, and an empty list when none qualify.
    ''' </summary>
    Private Shared Function CheckVariablePoint(ByVal deviceRequest As GRequest) As List(Of PermissionService.Attribute)
        If deviceRequest.RMoreInfos Is Nothing OrElse deviceRequest.RMoreInfos.Count = 0 Then Return Nothing
        Dim returnValue As New List(Of PermissionService.Attribute)
        For Each rMoreInfo As GRMoreInfo In deviceRequest.RMoreInfos
            Dim moreInfo As GData.GMoreInfo = GData.GDataProxy.GetMoreInfo(deviceRequest.CompanyCode, New GBasic.GBString(rMoreInfo.Code))
            If Not moreInfo Is Nothing AndAlso Not String.IsNullOrEmpty(moreInfo.ExternalRef.Value) Then
                Dim compCod As String = String.Empty
                Dim contractorId As String = String.Empty
                Dim conceptId As String = String.Empty
                GAccessControlDTA.DecodeMoreInfoExternalRef(moreInfo.ExternalRef, compCod, contractorId, conceptId)
                Dim attribute As New PermissionService.Attribute()
                Dim names As New List(Of PermissionService.LocalizedText)
                Dim name As New PermissionService.LocalizedText()
                ' The name is always sent under the "de" language code.
                name.LanguageCode = PermissionService.LanguageCodeEnum.de
                name.Text = moreInfo.Label.Value
                names.Add(name)
                attribute.Name = names.ToArray()
                attribute.AttributeTypeId = contractorId
                attribute.Key = conceptId
                attribute.IsVariable = True
                ' Can be Nothing for an info-list value not found in the list; the attribute is
                ' still added in that case.
                attribute.Value = GetAttributeValue(rMoreInfo.Value, moreInfo)
                returnValue.Add(attribute)
            End If
        Next
        Return returnValue
    End Function

    ''' <summary>
    ''' Writes an end date into a field's text in the field's format; NONE leaves the text
    ''' unchanged. Text already containing the formatted end date is kept. Text containing the
    ''' formatted configured end date (GDConfig.EndDate) gets that part replaced, and any other text
    ''' gets the new date appended. For example, with format MONTH_YYYY, "valid to &lt;configured
    ''' month year&gt;" becomes "valid to &lt;new month year&gt;". A format EndDateFormat does not
    ''' know yields "", and the text is returned unchanged.
    ''' </summary>
    Private Shared Function MakeEndDatePrintable(ByVal Field As GRField, ByVal EndValidityDate As DateTime) As String
        Select Case CType(Field.Format, GData.GDeclaration.EFieldDisplayFormat)
            Case GData.GDeclaration.EFieldDisplayFormat.NONE
            Case Else
                Dim sdf As String = EndDateFormat(CType(Field.Format, GData.GDeclaration.EFieldDisplayFormat), EndValidityDate)
                If Field.Info.Contains(sdf) Then
                    Return Field.Info
                End If

                ' sdf is reused for the configured end date, which is the text searched for and
                ' replaced below.
                sdf = EndDateFormat(CType(Field.Format, GData.GDeclaration.EFieldDisplayFormat), GGlobal.GD.GDConfig.EndDate.Value)

                If sdf <> "" Then
                    If Field.Info.Contains(sdf) Then
                        Field.Info = Field.Info.Replace(sdf, EndDateFormat(CType(Field.Format, GData.GDeclaration.EFieldDisplayFormat), EndValidityDate))
                    Else
                        Field.Info &= EndDateFormat(CType(Field.Format, GData.GDeclaration.EFieldDisplayFormat), EndValidityDate)
                    End If
                End If
        End Select

        Return Field.Info
    End Function

    ''' <summary>
    ''' Formats with .NET custom format strings in the current culture, so month and day names
    ''' follow the thread culture. For example, DAY_MONTH gives a two-digit day and an abbreviated
    ''' month name such as "05 Mar" under an English culture. Formats not listed give "".
    ''' </summary>
    Private Shared Function EndDateFormat(ByVal DateFormat As GData.GDeclaration.EFieldDisplayFormat, ByVal EndDate As DateTime) As String

        Select Case DateFormat

            Case GData.GDeclaration.EFieldDisplayFormat.DAY
                Return EndDate.ToString("ddd")

            Case GData.GDeclaration.EFieldDisplayFormat.DAY_MONTH
                Return EndDate.ToString("dd MMM")

            Case GData.GDeclaration.EFieldDisplayFormat.MONTH
                Return EndDate.ToString("MMM")

            Case GData.GDeclaration.EFieldDisplayFormat.MONTH_YYYY
                Return EndDate.ToString("MMM yyyy")

            Case GData.GDeclaration.EFieldDisplayFormat.YYYY
                Return EndDate.ToString("yyyy")

            Case GData.GDeclaration.EFieldDisplayFormat.DAY_DD_MONTH_YYYY
                Return EndDate.ToString("ddd d MMM yyyy")

            Case GData.GDeclaration.EFieldDisplayFormat.DD_MM_YYYY
                Return EndDate.ToString("dd/MM/yyyy")

            Case GData.GDeclaration.EFieldDisplayFormat.DD_MM_YY
                Return EndDate.ToString("dd/MM/yy")

            Case GData.GDeclaration.EFieldDisplayFormat.TIME_HH_MM_SS
                Return EndDate.ToString("HH:mm:ss")

            Case GData.GDeclaration.EFieldDisplayFormat.TIME_HH_MM_SS_AMPM
                ' hh with tt gives a 12-hour clock with the culture's AM/PM designator.
                Return EndDate.ToString("hh:mm:ss tt")

            Case GData.GDeclaration.EFieldDisplayFormat.TIME_HH_MM
                Return EndDate.ToString("HH:mm")

            Case GData.GDeclaration.EFieldDisplayFormat.MONTH_YY
                Return EndDate.ToString("MMM yy")

            Case GData.GDeclaration.EFieldDisplayFormat.YY
                Return EndDate.ToString("yy")

            Case GData.GDeclaration.EFieldDisplayFormat.DAY_DD_MONTH_YYYY_LONG
                Return EndDate.ToString("dddd d MMM yyyy")

            Case GData.GDeclaration.EFieldDisplayFormat.DAY_DD
                Return EndDate.ToString("dddd")

            Case GData.GDeclaration.EFieldDisplayFormat.MONTH_LONG
                Return EndDate.ToString("MMMM")

            Case GData.GDeclaration.EFieldDisplayFormat.DD_MMM_YY
                Return EndDate.ToString("dd MMM yy")

            Case GData.GDeclaration.EFieldDisplayFormat.ISO8601Date
                ' The two ISO formats go through GBDate's own conversions rather than a format
                ' string.
                Return New GBasic.GBDate(EndDate).ConvertToISO8601Date()

            Case GData.GDeclaration.EFieldDisplayFormat.ISO8601DateTime
                Return New GBasic.GBDate(EndDate).ConvertToISO8601DateTime()

            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' Applies each layer returned by the permission service to dc, writes dc through the device
    ''' updater and, for reserved orders, commits the ticket production. If the write or the commit
    ''' throws, the request status is filled from the exception and the permission is revoked with
    ''' the exception message as reason. The exception is then rethrown to EncodeKeycard.
    ''' </summary>
    Private Shared Sub UpdateDataCarrier(ByVal BLLDevice As IDataCarrierUpdater, ByVal dc As RFDataCarrier, ByVal DataCarrier As PermissionService.DataCarrier, ByVal PermissionId As String, ByVal ReservedOrder As Boolean, ByRef Request As GRequest)
        For Each layer As PermissionService.RFCardLayer In DataCarrier.Layers
            UpdateG7DataCarrierWithDTALayer(dc, layer)
        Next

        Try
            BLLDevice.UpdateDataCarrier(dc)
            If ReservedOrder Then
                CommitTicketProduction(PermissionId)
            End If
        Catch ex As Exception

            GDevice.DevStatusAndInfo.UpdateRequestWithException(Request, ex)
            RevokePermission(PermissionId, ex.Message)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Prepares the card before encoding, and does nothing in ReadOnlyModeForCoder or for
    ''' single-use carriers. AutoRecycle marks every layer for deletion and asks for a thermal
    ''' erase. Otherwise, with DeleteExpiredLevels, layers expiring before a cutoff are marked. The
    ''' cutoff is today, or tomorrow for a batch request whose validity starts tomorrow or later.
    ''' For example, a batch request starting in three days deletes a layer that expires today,
    ''' while a normal request keeps it.
    ''' </summary>
    Private Shared Sub CleanLayers(ByVal dc As RFDataCarrier, ByVal deviceRequest As GRequest, ByVal AutoRecycle As Boolean, ByVal DeleteExpiredLevels As Boolean, ByVal IsBatch As Boolean, ByRef thermalErase As Boolean)
        If GGlobal.GGSDC.CommonConfig.ReadOnlyModeForCoder Or dc.Descriptor.IsSingleUse Then Return
        Dim EndKeycardDate As DateTime = Today
        If IsBatch AndAlso deviceRequest.StartValidityDate.Value >= Today.AddDays(1) Then
            EndKeycardDate = Today.AddDays(1)
        End If
        'Recycle all layers
        If AutoRecycle Then
            ' Every layer goes, valid or not, and the expiry check below is skipped.
            For Each layer As RFLayer In dc.Layers
                layer.MarkLayerForDeletion()
            Next layer
            ' thermalErase is returned to the caller through EncodeKeycardResponseView.
            thermalErase = True
            Return
        End If

        ' A card without layers has nothing to check, so thermalErase stays False.
        If DeleteExpiredLevels AndAlso dc.Layers.Length > 0 Then
            For Each layer As RFLayer In dc.Layers
                ' ExpiryDate is stored as UTC midnight of the expiry day (see
                ' UpdateG7DataCarrierWithDTALayer), so its date is compared with the local date.
                If layer.ExpiryDate.Date < EndKeycardDate Then
                    layer.MarkLayerForDeletion()
                End If
            Next layer
            ' Set only when dc.Layers is empty after the marking loop.
            If dc.Layers.Length = 0 Then thermalErase = True
        End If
    End Sub

    ''' <summary>
    ''' Revokes a permission by id with a free-text reason. Service exceptions are not caught here.
    ''' </summary>
    Friend Shared Function RevokePermission(ByVal permissionId As String, ByVal reason As String) As PermissionService.RevokePermissionResponse
        Dim request As PermissionService.RevokePermissionRequest = GetRevokePermissionRequest(permissionId, reason)
        Return GAccessControlDTA.GetPermissionService().RevokePermission(request)
    End Function
    ''' <summary>
    ''' ItemElementName tells the service that Item carries a permission id.
    ''' </summary>
    Private Shared Function CommitTicketProduction(ByVal permissionId As String) As PermissionService.CommitTicketProductionResponse
        Dim request As New PermissionService.CommitTicketProductionRequest()
        request.ItemElementName = PermissionService.ItemChoiceType1.PermissionId
        request.Item = permissionId
        Return GAccessControlDTA.GetPermissionService().CommitTicketProduction(request)
    End Function

    Private Shared Function GetRevokePermissionRequest(ByVal permissionId As String, ByVal reason As String) As PermissionService.RevokePermissionRequest
        Dim returnValue As New PermissionService.RevokePermissionRequest()
        returnValue.ItemElementName = PermissionService.ItemChoiceType5.PermissionId
        returnValue.Item = permissionId
        returnValue.Reason = reason
        Return returnValue
    End Function

    ''' <summary>
    ''' The contractor catalogue comes from the ticket's external reference. The request is built by
    ''' GetCreatePermissionRequest, and service exceptions propagate to EncodeKeycard or the barcode
    ''' callers.
    ''' </summary>
    Private Shared Function CreatePermission(ByVal ticket As GData.GTicket, ByVal deviceRequest As GRequest, ByVal dataCarrier As PermissionService.DataCarrier, ByVal atts As List(Of PermissionService.Attribute)) As PermissionService.CreatePermissionResponse
        Dim contractorCatalog As GContractorCatalogue = GDataProxy.GetContractorByCatalogueId(ticket.CompanyCode.Value, GAccessControlDTA.GetContractorCatalogueIdFromExternalRef(ticket.ExternalRef.Value))
        Dim request As PermissionService.CreatePermissionRequest = GetCreatePermissionRequest(ticket, deviceRequest, dataCarrier, contractorCatalog, atts)
        Return GAccessControlDTA.GetPermissionService.CreatePermission(request)
    End Function

    ''' <summary>
    ''' Takes the service ids from the local external references. The consumer category comes from
    ''' the ticket's customer type and the product from the ticket. The price category comes from
    ''' the request's price group unless the ticket uses a reserved price group. Empty ids are left
    ''' unset in the request. The depot flag needs both a deposit request and a ticket that allows
    ''' deposits, and the start date is sent in UTC.
    ''' </summary>
    Private Shared Function GetCreatePermissionRequest(ByVal ticket As GData.GTicket, ByVal deviceRequest As GRequest, ByVal dataCarrier As PermissionService.DataCarrier, ByVal contractorCatalog As GContractorCatalogue, ByVal atts As List(Of PermissionService.Attribute)) As PermissionService.CreatePermissionRequest
        ' The ticket's customer type is dereferenced, so it has to exist locally.
        Dim ConsumerCategoryId As String = GAccessControlDTA.GetIdFromExternalRef(GData.GDataProxy.GetCustomerType(ticket.CustomerType_CompanyCode, ticket.CustomerType_Code).ExternalRef.Value)
        Dim ProductId As String = GAccessControlDTA.GetIdFromExternalRef(ticket.ExternalRef.Value)
        Dim PriceCategoryId As String = Nothing

        If Not ticket.IsReservedPriceGroup Then
            PriceCategoryId = GAccessControlDTA.GetIdFromExternalRef(GData.GDataProxy.GetPriceGroup(ticket.CompanyCode, deviceRequest.PriceGroupCode).ExternalRef.Value)
        End If
        Dim request As New PermissionService.CreatePermissionRequest()
        With request
            .ContractorId = contractorCatalog.ContractorId.Value
            .ProductId = ProductId
            ' Only the Else branch writes to the request, so an empty id leaves ConsumerCategoryId
            ' unset; the same holds for PriceCategoryId below.
            If String.IsNullOrEmpty(ConsumerCategoryId) Then
                ConsumerCategoryId = String.Empty
            Else
                .ConsumerCategoryId = ConsumerCategoryId
            End If
            If String.IsNullOrEmpty(PriceCategoryId) Then
                PriceCategoryId = String.Empty
            Else
                .PriceCategoryId = PriceCategoryId
            End If
            .DataCarrier = dataCarrier
            ' For example, a deposit request for a ticket without DepositAllowed sends False.
            .DepotFlag = deviceRequest.IsDeposit And ticket.DepositAllowed.Value
            ' ToUniversalTime treats a local or unspecified DateTime as local time, so the start
            ' is shifted by the machine's UTC offset.
            .PermissionStartDate = deviceRequest.StartValidityDate.Value.ToUniversalTime
            If (Not atts Is Nothing AndAlso atts.Count > 0) Then
                .Attributes = atts.ToArray()
            End If
        End With
        Return request
    End Function

    ''' <summary>
    ''' Converts more-info text into a typed attribute value according to the more info's type,
    ''' using VB CType conversions from String. Invalid text, such as "abc" for an integer, throws
    ''' InvalidCastException, and dates are parsed with the current culture. Info-list values are
    ''' replaced by the list item's external reference, or Nothing when the item is not found. Types
    ''' not listed give Nothing.
    ''' </summary>
    Private Shared Function GetAttributeValue(ByVal strval As String, ByVal MoreInfo As GData.GMoreInfo) As PermissionService.AttributeValue

        Select Case MoreInfo.MIType
            Case GData.GDeclaration.EMoreInfoType.TYPE_BOOLEAN
                Dim att As New PermissionService.BooleanAttributeValue()
                att.Value = CType(strval, Boolean)
                Return att
            Case GData.GDeclaration.EMoreInfoType.TYPE_DATE, GData.GDeclaration.EMoreInfoType.TYPE_NMDATE
                Dim att As New PermissionService.DateAttributeValue()
                att.Value = CType(strval, Date)
                Return att
            Case GData.GDeclaration.EMoreInfoType.TYPE_INTEGER
                Dim att As New PermissionService.IntAttributeValue()
                att.Value = CType(strval, Integer)
                Return att
            Case GData.GDeclaration.EMoreInfoType.TYPE_INFOLIST
                Dim Infolist As New GData.GInfoListItem()
                Dim infoListItem As New GData.GInfoList()
                If GGlobal.GD.FindInfoListItem(MoreInfo.InfoList_CompanyCode, MoreInfo.InfoListCode, New GBasic.GBString(strval), Infolist) Then
                    Dim att As New PermissionService.StringAttributeValue()
                    att.Value = Infolist.ExternalRef.Value
                    Return att
                Else
                    Return Nothing
                End If
            Case GData.GDeclaration.EMoreInfoType.TYPE_LONG
                Dim att As New PermissionService.LongAttributeValue()
                att.Value = CType(strval, Long)
                Return att
            Case GData.GDeclaration.EMoreInfoType.TYPE_STRING
                Dim att As New PermissionService.StringAttributeValue()
                att.Value = strval
                Return att
            Case GData.GDeclaration.EMoreInfoType.TYPE_ULONG
                Dim att As New PermissionService.UnsignedLongAttributeValue()
                att.Value = CType(strval, ULong)
                Return att
        End Select
        Return Nothing

    End Function

    ''' <summary>
    ''' Sends every current layer of the card.
    ''' </summary>
    Private Shared Function GetDataCarrier(ByVal dc As RFDataCarrier) As PermissionService.DataCarrier
        Return GetDataCarrier(dc, dc.Layers)
    End Function

    ''' <summary>
    ''' Builds the permission-service view of a card. It contains the card's identification (generic
    ''' or chip descriptor by mode) and the given layers converted with action Read, or Nothing when
    ''' there are none. For chip id 1 with chip flags, outside ReadOnlyModeForCoder, it also adds
    ''' the structure, thermal type, card flags and manufacturer parsed from those flags.
    ''' </summary>
    Private Shared Function GetDataCarrier(ByVal dc As RFDataCarrier, ByVal rflayers As Layer()) As PermissionService.DataCarrier

        Dim dataCarrier As New PermissionService.DataCarrier()

        Dim layers As New List(Of PermissionService.RFCardLayer)
        ' rflayers is declared as Layer() and each element is taken as RFLayer, so the array must
        ' hold RFLayer objects.
        For Each layer As RFLayer In rflayers
            layers.Add(TransformG7LayerToDTALayer(layer))
        Next
        With dataCarrier
            .Identification = GetPermissionServiceDataCarrierDescriptor(dc.Descriptor)
            .TransactionCountSpecified = False
            If layers.Count = 0 Then
                ' An empty layer list is sent as Nothing, not as an empty array.
                .Layers = Nothing
            Else
                .Layers = layers.ToArray
            End If

            If Not GGlobal.GGSDC.CommonConfig.ReadOnlyModeForCoder AndAlso dc.Descriptor.ChipId = 1 AndAlso Not dc.Descriptor.ChipFlags Is Nothing Then

                Dim cardflags As TorvoZo.CP.KeyProducts.DataCarrierInfo = TorvoZo.CP.KeyProducts.DataCarrierInfo.ParseCardFlags(dc.Descriptor.ChipFlags)

                ' Each helper also sets the matching Specified flag ByRef, so unrecognised values
                ' are left out of the request.
                .Structure = GetFlexSpaceStructure(cardflags, .StructureSpecified)
                .ThermalType = GetFlexSpaceThermalType(cardflags, .ThermalTypeSpecified)
                .CardFlags = GetFlexSpaceCardFlags(cardflags)
                ' The manufacturer code is sent as integer text.
                If Not cardflags.Manufacturer Is Nothing Then .Manufacturer = CInt(cardflags.Manufacturer.Code).ToString
            End If
        End With
        Return dataCarrier

    End Function

    ''' <summary>
    ''' Maps the card's thermal type one to one. Any other value sets ThermalTypeSpecified False and
    ''' returns the enum's default value, which is then not sent.
    ''' </summary>
    Private Shared Function GetFlexSpaceThermalType(ByVal cf As TorvoZo.CP.KeyProducts.DataCarrierInfo, ByRef ThermalTypeSpecified As Boolean) As PermissionService.FlexSpaceThermalTypeEnum
        ThermalTypeSpecified = True
        Select Case cf.ThermalType

            Case TorvoZo.CP.KeyProducts.ThermalType.ThermalEraseBarred
                Return PermissionService.FlexSpaceThermalTypeEnum.NotPrintable

            Case TorvoZo.CP.KeyProducts.ThermalType.ThermalEraseFullsize
                Return PermissionService.FlexSpaceThermalTypeEnum.OneTimePrintableFullSize

            Case TorvoZo.CP.KeyProducts.ThermalType.ThermalErasePartialSize
                Return PermissionService.FlexSpaceThermalTypeEnum.OneTimePrintablePartialSize

            Case TorvoZo.CP.KeyProducts.ThermalType.ThermalReEraseFullSize
                Return PermissionService.FlexSpaceThermalTypeEnum.ThermoReWriteFullSize

            Case TorvoZo.CP.KeyProducts.ThermalType.ThermalReErasePartialSize
                Return PermissionService.FlexSpaceThermalTypeEnum.ThermoReWritePartialSize

            Case TorvoZo.CP.KeyProducts.ThermalType.ThermalReEraseStripe
                Return PermissionService.FlexSpaceThermalTypeEnum.ThermoReWriteStripe

            Case Else
                ThermalTypeSpecified = False
                Return Nothing
        End Select
    End Function

    ''' <summary>
    ''' Any structure other than Unspecified is passed through by numeric value into
    ''' FlexSpaceStructureEnum, so both enums have to share the same numbers.
    ''' </summary>
    Private Shared Function GetFlexSpaceStructure(ByVal cf As TorvoZo.CP.KeyProducts.DataCarrierInfo, ByRef StructureSpecified As Boolean) As PermissionService.FlexSpaceStructureEnum

        Select Case cf.Structure
            Case TorvoZo.CP.KeyProducts.Structure.Unspecified
                StructureSpecified = False
                Return Nothing
            Case Else
                StructureSpecified = True
                Return cf.Structure
        End Select

    End Function

    ''' <summary>
    ''' Tests each info flag bit separately and adds the matching service flag. For example,
    ''' HybridCardEnabled plus CardNumberPrintedOn give HybridCard and DtaNumberPrintedOn. If no bit
    ''' is set, it returns Nothing rather than an empty array.
    ''' </summary>
    Private Shared Function GetFlexSpaceCardFlags(ByVal cf As TorvoZo.CP.KeyProducts.DataCarrierInfo) As PermissionService.FlexSpaceCardFlagsEnum()

        Dim returnValue As New List(Of PermissionService.FlexSpaceCardFlagsEnum)
        If (cf.InfoFlags And TorvoZo.CP.KeyProducts.InfoFlags.FlagWebShopUsageOnly) = TorvoZo.CP.KeyProducts.InfoFlags.FlagWebShopUsageOnly Then
            returnValue.Add(PermissionService.FlexSpaceCardFlagsEnum.WebShopUsageOnly)
        End If
        If (cf.InfoFlags And TorvoZo.CP.KeyProducts.InfoFlags.PreventPrintingEnabled) = TorvoZo.CP.KeyProducts.InfoFlags.PreventPrintingEnabled Then
            returnValue.Add(PermissionService.FlexSpaceCardFlagsEnum.NotPrintable)
        End If
        If (cf.InfoFlags And TorvoZo.CP.KeyProducts.InfoFlags.HybridCardEnabled) = TorvoZo.CP.KeyProducts.InfoFlags.HybridCardEnabled Then
            returnValue.Add(PermissionService.FlexSpaceCardFlagsEnum.HybridCard)
        End If
        If (cf.InfoFlags And TorvoZo.CP.KeyProducts.InfoFlags.CardNumberPrintedOn) = TorvoZo.CP.KeyProducts.InfoFlags.CardNumberPrintedOn Then
            returnValue.Add(PermissionService.FlexSpaceCardFlagsEnum.DtaNumberPrintedOn)
        End If
        If returnValue.Count = 0 Then Return Nothing
        Return returnValue.ToArray
    End Function

    ''' <summary>
    ''' Applies one service layer action to the card model. Create adds a new layer. Update copies
    ''' the data onto a new RFLayer built from the layer found by application and company number,
    ''' and Delete marks that layer. ConditionalCreate marks any existing match and adds a new
    ''' layer. Read or any other action does nothing, and Update or Delete do nothing when no layer
    ''' matches. The service fields are then copied onto the resulting layer.
    ''' </summary>
    Private Shared Sub UpdateG7DataCarrierWithDTALayer(ByVal dc As RFDataCarrier, ByVal layer As PermissionService.RFCardLayer)
        Dim result As RFLayer
        Select Case layer.LayerAction
            Case PermissionService.LayerActionEnum.Create
                result = dc.CreateNewlayer()
            Case PermissionService.LayerActionEnum.Update, PermissionService.LayerActionEnum.Delete
                Dim rflayer As RFLayer = dc.FindLayer(layer.ApplicationNumber, layer.CompanyNumber)
                If rflayer Is Nothing Then Return
                If layer.LayerAction = PermissionService.LayerActionEnum.Delete Then
                    rflayer.MarkLayerForDeletion()
                    Return
                Else
                    ' The flag passed to the RFLayer constructor is the service's
                    ' DataContainsDateInfo, the same value copied to DataContainsExpiryDateInfo
                    ' below.
                    result = New RFLayer(rflayer, layer.DataContainsDateInfo)
                End If
            Case PermissionService.LayerActionEnum.ConditionalCreate
                Dim rflayer As RFLayer = dc.FindLayer(layer.ApplicationNumber, layer.CompanyNumber)
                If Not rflayer Is Nothing Then
                    rflayer.MarkLayerForDeletion()
                End If
                result = dc.CreateNewlayer()
            Case PermissionService.LayerActionEnum.Read
                Return
            Case Else
                Return
        End Select
        With result
            .ApplicationNumber = layer.ApplicationNumber
            .CompanyNumber = layer.CompanyNumber
            .Data = layer.Data
            .DataBitCount = layer.DataBitCount
            .DataContainsExpiryDateInfo = layer.DataContainsDateInfo
            ' Keeps only year, month and day as midnight UTC; for example, a service expiry of day
            ' D at 15:30 becomes D 00:00 UTC. CleanLayers compares this date with the local date.
            .ExpiryDate = New Date(layer.ExpiryDate.Year, layer.ExpiryDate.Month, layer.ExpiryDate.Day, 0, 0, 0, DateTimeKind.Utc)
            .Invalidated = layer.Invalidated
            .LayerNumber = layer.LayerNumber
            .VarData = layer.VarData
            .VarDataBitCount = layer.VarDataBitCount
        End With
    End Sub

    ''' <summary>
    ''' Reverse of the copy above, used for every layer sent to the service. All layers go with
    ''' action Read, the expiry date is normalised the same way, and VarDataBitCount is marked as
    ''' specified while the shadow count is not.
    ''' </summary>
    Private Shared Function TransformG7LayerToDTALayer(ByVal layer As RFLayer) As PermissionService.RFCardLayer

        Dim dtalayer As New PermissionService.RFCardLayer()
        With dtalayer
            .ApplicationNumber = layer.ApplicationNumber
            .CompanyNumber = layer.CompanyNumber
            .Data = layer.Data
            .DataBitCount = layer.DataBitCount
            .DataContainsDateInfo = layer.DataContainsExpiryDateInfo
            .ExpiryDate = New Date(layer.ExpiryDate.Year, layer.ExpiryDate.Month, layer.ExpiryDate.Day, 0, 0, 0, DateTimeKind.Utc)
            .Invalidated = layer.Invalidated
            .LayerAction = PermissionService.LayerActionEnum.Read
            .LayerNumber = layer.LayerNumber
            .ShadowDataBitCountSpecified = False
            .VarData = layer.VarData
            .VarDataBitCount = layer.VarDataBitCount
            .VarDataBitCountSpecified = True
        End With

        Return dtalayer

    End Function

    ''' <summary>
    ''' Permission-service counterpart of GetSalesServiceDataCarrierDescriptor. In
    ''' ReadOnlyModeForCoder it returns a generic identification from the serial number. Otherwise
    ''' it returns a chip descriptor rebuilt through the "chipId-serialNumber" text; for example,
    ''' chip id 1 and serial 12345 pass through "1-12345".
    ''' </summary>
    Private Shared Function GetPermissionServiceDataCarrierDescriptor(ByVal descriptor As RFDataCarrierDescriptor) As PermissionService.Identification
        If GGlobal.GGSDC.CommonConfig.ReadOnlyModeForCoder Then
            Dim gi As New PermissionService.GenericIdentification()
            Dim id As New GSDControl.GenericIdentification(descriptor.SerialNumber.ToString())
            gi.Identificator = id.Identificator
            gi.Type = id.Type
            Return gi
        Else
            Dim dParam As New PermissionService.DataCarrierDescriptor()
            Dim dciv As DataCarrierIdView = New DataCarrierIdView(descriptor.ChipId & "-" & descriptor.SerialNumber)
            dParam.ChipId = CInt(dciv.ChipType).ToString()
            dParam.SerialNumber = dciv.SerialNumber
            dParam.LuhnNumber = dciv.LuhnNumber
            Return dParam
        End If
    End Function

#End Region

#Region "Create barcode permission"

    ''' <summary>
    ''' Creates a barcode permission for a new sale. If no ticket is a controlled product, or the
    ''' service returns no permission, the result is NoPrintableTickets; otherwise it is Success
    ''' with the barcode field. Request.Status becomes RS_ENCODE_ERROR on failure only if it was not
    ''' already changed deeper down.
    ''' </summary>
    Public Shared Function CreateBarcodePermissions(ByVal request As GRequest) As CreateBarcodePermissionsView

        Dim storedStatus As GDevice.GDeclaration.ERequestStatus = request.Status

        logFile.LogSection("CreateBarcodePermissions: Start")
        Try
            Dim barcodePrintData As GRField = Nothing
            CreateBarcodePermissions(request, barcodePrintData, False)
            logFile.LogSection("CreateBarcodePermissions: End")
            If barcodePrintData Is Nothing Then
                Return New CreateBarcodePermissionsView(CreateBarcodePermissionsStatusEnum.NoPrintableTickets)
            Else
                Return New CreateBarcodePermissionsView(CreateBarcodePermissionsStatusEnum.Success, barcodePrintData)
            End If
        Catch e As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, e.ToString())

            If request.Status = storedStatus Then
                request.Status = GDevice.GDeclaration.ERequestStatus.RS_ENCODE_ERROR
                request.StatusText = e.Message
            End If

            logFile.LogSection("CreateBarcodePermissions: End")
            Return New CreateBarcodePermissionsView(CreateBarcodePermissionsStatusEnum.Error)
        End Try

    End Function

    ''' <summary>
    ''' Creates the barcode permission for the first ticket code that qualifies and returns its
    ''' permission id; later ticket codes are not processed. Reserved mode needs a ticket item with
    ''' an id and uses it; otherwise a new permission is created with the request's variable
    ''' attributes. The carrier sent is a barcode carrier without data, and the barcode to print is
    ''' taken from the first block of the returned carrier. Returns "" when no ticket qualifies or
    ''' the service gave no permission.
    ''' </summary>
    Private Shared Function CreateBarcodePermissions(ByVal deviceRequest As GRequest, ByRef barcodePrintData As GRField, ByVal reservedTicket As Boolean) As String
        Dim BarodeData As String = String.Empty
        Dim varPoints As List(Of PermissionService.Attribute) = CheckVariablePoint(deviceRequest)

        For Each CodeTicket As GRTicketCode In deviceRequest.RTicketsCodes
            Dim ticket As GTicket = GData.GDataProxy.GetTicket(New GBasic.GCodeAndCompany(deviceRequest.PriceGroupCode.Value, deviceRequest.CompanyCode.Value), New GBasic.GTicketCodeUsage(deviceRequest.CompanyCode.Value, CodeTicket.TicketCode))
            Dim isAccessControlPermission As Boolean = False
            If reservedTicket Then
                'Get reserved permission at confirmation with main ticketItem creation     
                If Not CodeTicket.TicketItem Is Nothing AndAlso Not String.IsNullOrEmpty(CodeTicket.TicketItem.Id) Then
                    isAccessControlPermission = GDataProxy.GetProductObjectType(ticket) = GAccessControlDTA.ProductObjectTypeEnum.ControlledProduct
                End If
            Else
                'Recreate permission for consumed ticket when confirming order
                isAccessControlPermission = GDataProxy.GetProductObjectType(ticket) = GAccessControlDTA.ProductObjectTypeEnum.ControlledProduct
            End If

            ' Non-controlled tickets are skipped and the loop moves on to the next ticket code.
            If isAccessControlPermission Then
                Dim permission As PermissionService.Permission = Nothing
                Dim dataCarrier As PermissionService.DataCarrier = Nothing
                If reservedTicket Then
                    ' An empty barcode gives a fixed identificator and no layers.
                    Dim response = CreatePermissionForReservedTicket(CodeTicket.TicketItem, GetBarcodeDataCarrier(""))
                    If Not response Is Nothing Then
                        permission = response.Permission
                        dataCarrier = response.DataCarrier
                    End If
                Else
                    Dim response = CreatePermission(ticket, deviceRequest, GetBarcodeDataCarrier(""), varPoints)
                    If Not response Is Nothing Then
                        permission = response.Permission
                        dataCarrier = response.DataCarrier
                    End If
                End If
                If Not permission Is Nothing Then
                    ' GetFirstBarcodeBlock throws when the returned carrier has no usable barcode
                    ' block, and the public wrappers turn that into an Error result.
                    barcodePrintData = GetBarcodePrintData(GetFirstBarcodeBlock(dataCarrier))
                    deviceRequest.StopValidityDate.Value = permission.ValidTo
                    ' Same "chipType-serial" shape as descriptors elsewhere: the integer value of
                    ' ECT_BARCODE, a dash, then the printed barcode text.
                    deviceRequest.SerialNumber.Value = CType(GDevice.GDeclaration.EChipType.ECT_BARCODE, Integer).ToString & "-" & barcodePrintData.Info.ToString
                    'Get end date minus field
                    If CodeTicket.TicketCode = deviceRequest.TicketCode.Value Then
                        For Each field As GRField In deviceRequest.RFields
                            If field.FieldType = GDevice.GDeclaration.EFieldType.FieldMinusEndDate Then
                                ' Uses the StopValidityDate just taken from the permission's
                                ' ValidTo.
                                field.Info = MakeEndDatePrintable(field, deviceRequest.StopValidityDate.Value)
                            End If
                        Next field
                    End If
                    CodeTicket.PermissionUPID = permission.Id
                    BarodeData = permission.Id
                    CodeTicket.PermissionSerialNumber = permission.SerialNumber
                    logFile.Log(TraceLevel.TRACE_STANDARD, String.Format("Barcode created with serialNumber {0}", deviceRequest.SerialNumber.Value))
                    Return BarodeData
                Else
                    logFile.Log(TraceLevel.TRACE_WARNING, "Barcode failed")
                    Return String.Empty
                End If
            End If
        Next CodeTicket
        Return String.Empty
    End Function

    ''' <summary>
    ''' Checks each level of the returned carrier and throws a descriptive exception at the first
    ''' missing piece. Only the first layer, which must be exactly a BarcodeLayer, and its first
    ''' block are used.
    ''' </summary>
    Private Shared Function GetFirstBarcodeBlock(ByVal dataCarrier As PermissionService.DataCarrier) As PermissionService.BarcodeBlock

        If dataCarrier Is Nothing Then
            Throw New NullReferenceException("DataCarrier is null")
        End If
        If dataCarrier.Layers Is Nothing Then
            Throw New NullReferenceException("DataCarrier.Layers is null")
        End If
        If dataCarrier.Layers.Length = 0 Then
            Throw New Exception("DataCarrier.Layers is empty")
        End If
        If Not dataCarrier.Layers(0).GetType() Is GetType(PermissionService.BarcodeLayer) Then
            Throw New Exception(String.Format("Invalid layer type", dataCarrier.Layers(0).GetType.FullName))
        End If
        Dim barcodeLayer As PermissionService.BarcodeLayer = dataCarrier.Layers(0)
        If barcodeLayer.Blocks Is Nothing Then
            Throw New NullReferenceException("BarcodeLayer.Blocks is null")
        ElseIf barcodeLayer.Blocks.Length = 0 Then
            Throw New Exception("BarcodeLayer.Blocks is empty")
        End If

        Return barcodeLayer.Blocks(0)
    End Function

    ''' <summary>
    ''' Converts a service barcode block into a printable barcode field. Positions and height are
    ''' divided by 10, and X and Y are swapped. For example, XPosition 300, YPosition 150 and Height
    ''' 80 give XPos 15, YPos 30 and YDim 8. The block data is read as ASCII text, and a
    ''' 20-character text moves YPos 5 further.
    ''' </summary>
    Private Shared Function GetBarcodePrintData(ByVal block As PermissionService.BarcodeBlock) As GRField
        Dim returnValue As New GRField
        With returnValue
            .FieldType = GDevice.GDeclaration.EFieldType.FieldBarCode
            .Format = GetBarcodeFormat(block.BarcodeSymbology)
            .AutoIncr = 0
            .WritingDirection = 2
            .XDim = 0
            .YDim = block.Height / 10
            .XPos = block.YPosition / 10
            .YPos = block.XPosition / 10
            .Style = 0
            .Info = System.Text.Encoding.ASCII.GetString(block.Data)
            If .Info.Length = 20 Then
                .YPos += 5
            End If
        End With
        Return returnValue
    End Function

    ''' <summary>
    ''' Three symbologies map to printer formats; any other gives BCF_NONE.
    ''' </summary>
    Private Shared Function GetBarcodeFormat(ByVal DTAformat As PermissionService.BarcodeSymbologyEnum) As GDevice.GDeclaration.EBarCodeFormat
        Select Case DTAformat
            Case PermissionService.BarcodeSymbologyEnum.Code_39
                Return GDevice.GDeclaration.EBarCodeFormat.BCF_CODE39
            Case PermissionService.BarcodeSymbologyEnum.Interleaved_2Of5
                Return GDevice.GDeclaration.EBarCodeFormat.BCF_I25
            Case PermissionService.BarcodeSymbologyEnum.Code_128
                Return GDevice.GDeclaration.EBarCodeFormat.BCF_CODE128
            Case Else
                Return GDevice.GDeclaration.EBarCodeFormat.BCF_NONE
        End Select
    End Function

    ''' <summary>
    ''' Wraps barcode text as a permission-service carrier. With text, the identificator is the text
    ''' itself and one Read layer holds a single Interleaved 2 of 5 block of its ASCII bytes. With
    ''' empty text, a fixed identificator and no layers are used.
    ''' </summary>
    Private Shared Function GetBarcodeDataCarrier(ByVal BarcodeData As String) As PermissionService.DataCarrier
        Dim returnValue As New PermissionService.DataCarrier()
        returnValue.Identification = GetPermissionServiceBarcodeIdentification(BarcodeData)
        returnValue.Layers = GetBarcodeLayers(BarcodeData)
        Return returnValue
    End Function

    ''' <summary>
    ''' Nothing or "" is replaced by a fixed constant, so identifications always carry an
    ''' identificator.
    ''' </summary>
    Private Shared Function GetBarcodeIdentificator(ByVal BarcodeData As String) As String
        If String.IsNullOrEmpty(BarcodeData) Then
            Return "00000000"
        Else
            Return BarcodeData
        End If
    End Function

    Private Shared Function GetPermissionServiceBarcodeIdentification(ByVal BarcodeData As String) As PermissionService.BarcodeIdentification
        Return New PermissionService.BarcodeIdentification(GetBarcodeIdentificator(BarcodeData), PermissionService.BarcodeSymbologyEnum.Interleaved_2Of5)
    End Function

    Private Shared Function GetSalesServiceBarcodeIdentification(ByVal BarcodeData As String) As SalesService.BarcodeIdentification
        Return New SalesService.BarcodeIdentification(GetBarcodeIdentificator(BarcodeData), SalesService.BarcodeSymbologyEnum.Interleaved_2Of5)
    End Function

    Private Shared Function GetBarcodeLayers(ByVal barcodeData As String) As PermissionService.BarcodeLayer()
        If String.IsNullOrEmpty(barcodeData) Then
            Return Nothing
        Else
            Dim layer As New PermissionService.BarcodeLayer()
            layer.LayerAction = PermissionService.LayerActionEnum.Read
            layer.Blocks = GetBarcodeBlocks(barcodeData)
            Return New PermissionService.BarcodeLayer() {layer}
        End If
    End Function

    Private Shared Function GetBarcodeBlocks(ByVal barcodeData As String) As PermissionService.BarcodeBlock()
        If String.IsNullOrEmpty(barcodeData) Then
            Return Nothing
        Else
            Dim returnValue As New List(Of PermissionService.BarcodeBlock)
            Dim block As New PermissionService.BarcodeBlock()
            block.Data = System.Text.Encoding.ASCII.GetBytes(barcodeData)
            block.BarcodeSymbology = PermissionService.BarcodeSymbologyEnum.Interleaved_2Of5
            returnValue.Add(block)
            Return returnValue.ToArray
        End If
    End Function

    ''' <summary>
    ''' Reads permissions for barcode text. The permission service is asked first, then sales orders
    ''' matched by the same barcode identification complete or remove the views. Failures give a
    ''' failed RequestStatus with a fixed message.
    ''' </summary>
    Public Shared Function GetBarCodePermissions(ByVal companyCode As String, ByVal barcodeData As String, ByRef serialNumber As DataCarrierIdView) As PermissionResponseView
        Dim returnValue As New PermissionResponseView()
        logFile.LogSection("GetBarCodePermissions: Start")
        Try
            returnValue.Permissions = New GPermissionCollection()
            Dim permissionViews As New GGenericCollection(Of DTAPermissionView)()
            Dim identification As SalesService.BarcodeIdentification = GetSalesServiceBarcodeIdentification(barcodeData)
            GetPermissionViewsFromBarcodeData(companyCode, barcodeData, permissionViews)
            GetPermissionViewsFromOrders(companyCode, identification, permissionViews)
            ' Set only after both lookups succeed; if an exception occurs earlier, the caller's
            ' serialNumber keeps its previous value.
            serialNumber = New DataCarrierIdView(GDevice.GDeclaration.EChipType.ECT_BARCODE, barcodeData)
            If Not permissionViews Is Nothing AndAlso permissionViews.Count > 0 Then
                returnValue.Permissions.AddRange(permissionViews.ToArray)
            End If
            returnValue.RequestStatus = New ValidationView(True)
        Catch e As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, e.ToString)
            returnValue.RequestStatus = New ValidationView(False, "GetBarCodePermissions: Error")
        End Try
        logFile.LogSection("GetBarCodePermissions: End")
        Return returnValue
    End Function

    ''' <summary>
    ''' Works only in the Layers and BarCodeCard encoding modes. The first contractor that returns
    ''' any view wins, even one with an empty Id, unlike the keycard lookups, which require an Id.
    ''' </summary>
    Private Shared Sub GetPermissionViewsFromBarcodeData(ByVal companyCode As String, ByVal barcodeData As String, ByRef result As GBasic.GGenericCollection(Of DTAPermissionView))
        If GDataProxy.GetConfig.EncodingMode <> GAccessControl.EncodingModeEnum.Layers AndAlso GDataProxy.GetConfig.EncodingMode <> GAccessControl.EncodingModeEnum.BarCodeCard Then
            logFile.Log(TraceLevel.TRACE_STANDARD, String.Format("Layer decoding not managed for this encoding mode ({0})", GDataProxy.GetConfig.EncodingMode.ToString))
            Return
        End If
        For Each contractorId In GDataProxy.GetContractorsId(companyCode)
            Dim permission = GetPermissionViewFromLayer(companyCode, contractorId, Nothing, GetBarcodeDataCarrier(barcodeData))
            If Not permission Is Nothing Then
                result.Add(permission, permission.AccessControlPermId)
                Exit For
            End If
        Next contractorId

    End Sub

#End Region

#Region "Block/Unblock permissions and dataCarriers"

    ''' <summary>
    ''' The result is the AND of Blocked over all contractors. A contractor whose call throws counts
    ''' as not blocked, and with no contractors the result is True.
    ''' </summary>
    Public Shared Function BlockDataCarrier(ByVal CompanyCode As String, ByVal SerialNumber As DataCarrierIdView) As ValidationView
        logFile.LogSection("BlockDataCarrier: Start")
        If SerialNumber Is Nothing Then
            logFile.Log(TraceLevel.TRACE_ERROR, "Null SerialNumber value")
            logFile.LogSection("BlockDataCarrier: End")
            Return New ValidationView(False)
        End If

        ' One client is fetched and reused for every contractor.
        Dim sales As SalesService.TorvozoSalesServicev16 = GAccessControlDTA.GetSalesService
        Dim AlreadyBlocked As Boolean = True

        For Each contractor As GContractorCatalogue In GDataProxy.GetContractors(CompanyCode)
            Try
                Dim request As New SalesService.BlockIdentificationRequest()
                request.ContractorId = contractor.ContractorId.Value
                ' Rebuilt per contractor from the same view, according to mode, as in
                ' GetIdentification.
                request.Identification = GetIdentification(SerialNumber)
                request.BlockingReason = SalesService.BlockingReasonEnum.User
                request.BlockingReasonSpecified = True

                Dim response As SalesService.BlockIdentificationResponse = sales.BlockIdentification(request)
                ' And keeps asking the remaining contractors after one returns False, so every
                ' contractor receives the block request.
                AlreadyBlocked = AlreadyBlocked And response.Blocked
            Catch e As Exception
                logFile.Log(TraceLevel.TRACE_ERROR, e.ToString)
                AlreadyBlocked = False
            End Try
        Next contractor
        logFile.LogSection("BlockDataCarrier: End")
        Return New ValidationView(AlreadyBlocked)
    End Function

    ''' <summary>
    ''' Mirrors BlockDataCarrier. The result is the AND of Unblocked over all contractors, and a
    ''' contractor whose call throws counts as not unblocked. With no contractors the result is
    ''' True, and every contractor is still called after a False.
    ''' </summary>
    Public Shared Function UnblockDataCarrier(ByVal CompanyCode As String, ByVal serialNumber As DataCarrierIdView) As ValidationView
        logFile.LogSection("UnblockDataCarrier: Start")
        If serialNumber Is Nothing Then
            logFile.Log(TraceLevel.TRACE_ERROR, "Null SerialNumber value")
            logFile.LogSection("UnblockDataCarrier: End")
            Return New ValidationView(False)
        End If

        Dim sales As SalesService.TorvozoSalesServicev16 = GAccessControlDTA.GetSalesService
        Dim AlreadyUnblocked As Boolean = True

        For Each contractor As GContractorCatalogue In GDataProxy.GetContractors(CompanyCode)
            Try
                Dim request As New SalesService.UnblockIdentificationRequest()
                request.ContractorId = contractor.ContractorId.Value
                request.Identification = GetIdentification(serialNumber)

                Dim response As SalesService.UnblockIdentificationResponse = sales.UnblockIdentification(request)
                AlreadyUnblocked = AlreadyUnblocked And response.Unblocked
            Catch e As Exception
                logFile.Log(TraceLevel.TRACE_ERROR, e.ToString)
                AlreadyUnblocked = False
            End Try
        Next contractor
        logFile.LogSection("UnblockDataCarrier: End")
        Return New ValidationView(AlreadyUnblocked)
    End Function

    ''' <summary>
    ''' Builds the same two shapes as GetSalesServiceDataCarrierDescriptor(DataCarrierIdView). In
    ''' ReadOnlyModeForCoder this is a generic identification from the serial number; otherwise it
    ''' is a chip descriptor with the chip type as integer text, the serial number and the Luhn
    ''' number.
    ''' </summary>
    Private Shared Function GetIdentification(ByVal SerialNumber As DataCarrierIdView) As SalesService.Identification
        If GGlobal.GGSDC.CommonConfig.ReadOnlyModeForCoder Then
            Dim gi As New SalesService.GenericIdentification()
            Dim id As New GSDControl.GenericIdentification(SerialNumber.SerialNumber)
            gi.Type = id.Type
            gi.Identificator = id.Identificator

            Return gi
        Else
            Dim d As New SalesService.DataCarrierDescriptor()

            d.ChipId = CInt(SerialNumber.ChipType).ToString()
            d.SerialNumber = SerialNumber.SerialNumber
            d.LuhnNumber = SerialNumber.LuhnNumber
            Return d
        End If
    End Function

    ''' <summary>
    ''' Blocks each permission through its issuing contractor. A permission that CheckPermission
    ''' cannot resolve, or whose block fails, makes the result False, but the remaining permissions
    ''' are still processed. An empty collection gives True.
    ''' </summary>
    Public Shared Function BlockPermissions(ByVal CompanyCode As String, ByVal Permissions As GPermissionCollection) As ValidationView
        Dim result As Boolean = True
        logFile.LogSection("BlockPermissions: Start")
        For Each p As PermissionView In Permissions
            Dim permission As DTAPermissionView = CheckPermission(CompanyCode, p)
            If Not permission Is Nothing Then
                ' BlockPermission catches its own exceptions, including one caused by a contractor
                ' id unknown to the local catalogue, and reports False.
                result = result And BlockPermission(GDataProxy.GetContractorByContractorId(CompanyCode, permission.ContractorId), permission.SerialNumber)
            Else
                result = False
            End If
        Next
        logFile.LogSection("BlockPermissions: End")
        Return New ValidationView(result)
    End Function

    ''' <summary>
    ''' Normalises a view before blocking, changing the passed object itself. Non-DTA views are
    ''' rejected. A missing SerialNumber is taken from AccessControlPermId, and a missing
    ''' ContractorId is found by searching each contractor's orders for that serial. Returns Nothing
    ''' when no serial or no contractor can be found.
    ''' </summary>
    Private Shared Function CheckPermission(ByVal CompanyCode As String, ByVal Permission As PermissionView) As DTAPermissionView

        Dim returnValue As DTAPermissionView = TryCast(Permission, DTAPermissionView)
        If returnValue Is Nothing Then Return Nothing

        If String.IsNullOrEmpty(returnValue.SerialNumber) Then
            If String.IsNullOrEmpty(returnValue.AccessControlPermId) Then
                Return Nothing
            Else
                returnValue.SerialNumber = returnValue.AccessControlPermId
            End If
        End If

        If Not String.IsNullOrEmpty(returnValue.ContractorId) Then
            Return returnValue
        Else
            returnValue.ContractorId = GetIssuingContractor(CompanyCode, returnValue.SerialNumber)
            If String.IsNullOrEmpty(returnValue.ContractorId) Then
                Return Nothing
            Else
                Return returnValue
            End If
        End If
    End Function
    ''' <summary>
    ''' Returns the first contractor, in GetContractors order, whose order search for the serial
    ''' (cancelations and corrections excluded) reports at least one row. Returns "" when none does.
    ''' A contractor whose call throws is logged and skipped.
    ''' </summary>
    Private Shared Function GetIssuingContractor(ByVal companyCode As String, ByVal SerialNumber As String) As String
        logFile.LogSection("GetIssuingContractor: Start")
        For Each contractor As GContractorCatalogue In GDataProxy.GetContractors(companyCode)
            Dim request As SalesService.GetOrdersRequest = GetGetOrdersRequest(contractor.ContractorId.Value, SerialNumber)
            Try
                Dim response As SalesService.GetOrdersResponse = GAccessControlDTA.GetSalesService(-1).GetOrders(request)
                ' PagingResult is dereferenced inside the Try, so a response without a paging
                ' result counts like a failed call.
                If response.PagingResult.TotalRows > 0 Then
                    Return contractor.ContractorId.Value
                End If
            Catch e As Exception
                logFile.Log(TraceLevel.TRACE_ERROR, e.ToString)
            End Try
        Next contractor

        logFile.LogSection("GetIssuingContractor: End")
        Return ""

    End Function
    Private Shared Function GetGetOrdersRequest(ByVal contractorId As String, ByVal SerialNumber As String) As SalesService.GetOrdersRequest
        Dim request As New SalesService.GetOrdersRequest

        request.OrderSearchCriteria = New SalesService.OrderSearchCriteriaExt

        request.OrderSearchCriteria.ContractorId = contractorId
        request.OrderSearchCriteria.PermissionSerialNumber = SerialNumber
        ' Cancelations and corrections are excluded explicitly, and the Specified flag below makes
        ' that value part of the request.
        request.OrderSearchCriteria.IncludeCancelationsAndCorrections = False
        request.OrderSearchCriteria.IncludeCancelationsAndCorrectionsSpecified = True
        request.OrderSearchCriteria.PagingRequest = New SalesService.OrderPagingRequest
        request.OrderSearchCriteria.PagingRequest.BlockSize = 50
        request.OrderSearchCriteria.PagingRequest.FirstRow = 0
        Return request
    End Function

    ''' <summary>
    ''' Blocks one permission by serial number for the given contractor. Any exception, including
    ''' one from a Nothing contractor, gives False.
    ''' </summary>
    Private Shared Function BlockPermission(ByVal contractor As GContractorCatalogue, ByVal permissionSerialNumber As String) As Boolean
        Try
            Dim request As New PermissionService.BlockPermissionRequest()
            request.ContractorId = contractor.ContractorId.Value
            request.ItemElementName = PermissionService.ItemChoiceType3.PermissionSerialNumber
            request.Item = permissionSerialNumber
            request.BlockingReason = PermissionService.BlockingReasonEnum.User
            request.BlockingReasonSpecified = True

            Return GAccessControlDTA.GetPermissionService.BlockPermission(request).Blocked
        Catch e As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, e.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Unlike BlockPermissions, unblocking addresses the permission by id and first has to find the
    ''' issuing contractor through GetContractor. Any failure, including no contractor found, gives
    ''' a failed ValidationView.
    ''' </summary>
    Public Shared Function UnblockPermission(ByVal CompanyCode As String, ByVal DatacarrierId As DataCarrierIdView, ByVal PermissionId As String) As ValidationView
        logFile.LogSection("UnblockPermission: Start")
        Try

            Dim contractor As GContractorCatalogue = GetContractor(CompanyCode, DatacarrierId, PermissionId)
            If contractor Is Nothing Then Throw New Exception("Issuing contractor not found")

            Dim request As New PermissionService.UnblockPermissionRequest()
            request.ContractorId = contractor.ContractorId.Value
            request.ItemElementName = PermissionService.ItemChoiceType4.PermissionId
            request.Item = PermissionId

            Dim response As PermissionService.UnblockPermissionResponse = GAccessControlDTA.GetPermissionService.UnblockPermission(request)
            logFile.LogSection("UnblockPermission: End")

            Return New ValidationView(response.Unblocked)
        Catch e As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, e.ToString)
            logFile.LogSection("UnblockPermission: End")
            Return New ValidationView(False)
        End Try
    End Function

    ''' <summary>
    ''' With a single contractor, it is returned without checking orders. With several, each is
    ''' searched for orders matching the permission id and the carrier, and the first with a match
    ''' is returned. Barcode views are searched by barcode identification, other views by chip or
    ''' generic identification. Nothing is returned when the list is Nothing or empty, when no
    ''' contractor matches, or when there are several contractors and no carrier id.
    ''' </summary>
    Private Shared Function GetContractor(ByVal companyCode As String, ByVal DatacarrierId As DataCarrierIdView, ByVal PermissionId As String) As GContractorCatalogue

        Dim contractors As List(Of GContractorCatalogue) = GDataProxy.GetContractors(companyCode)
        If contractors Is Nothing Then
            Return Nothing
        ElseIf contractors.Count = 1 Then
            Return contractors(0)
        ElseIf Not DatacarrierId Is Nothing Then
            Dim filteredOrders As List(Of SalesService.Order) = Nothing
            For Each contractor As GContractorCatalogue In contractors
                Dim filter As OrderFilter
                If DatacarrierId.ChipType = GDevice.GDeclaration.EChipType.ECT_BARCODE Then
                    Dim barcodeIdentification As New SalesService.BarcodeIdentification(GetBarcodeIdentificator(DatacarrierId.SerialNumber), SalesService.BarcodeSymbologyEnum.Interleaved_2Of5)
                    ' PermissionId goes into the filter's serial slot, so ticket items match on
                    ' PermissionSerialNumber.
                    filter = New OrderFilter(contractor, barcodeIdentification, PermissionId)
                Else
                    Dim identification As SalesService.Identification = GetSalesServiceDataCarrierDescriptor(DatacarrierId)
                    filter = New OrderFilter(contractor, identification, PermissionId)
                End If
                filteredOrders = GetFilteredOrders(filter)
                If Not filteredOrders Is Nothing AndAlso filteredOrders.Count > 0 Then
                    Return contractor
                End If
            Next contractor
        End If
        Return Nothing

    End Function

#End Region

#Region "Recyle data carrier"

    ''' <summary>
    ''' Asks every contractor not yet known to refuse recycling to recycle the carrier. A contractor
    ''' whose service error says recycling is not supported for its catalogue is remembered in
    ''' NotImplementedContractor and skipped from then on. Any other error returns False at once and
    ''' leaves the remaining contractors unasked. For example, with contractors A, B and C where B
    ''' answers "not supported", the first call asks all three and later calls ask only A and C.
    ''' </summary>
    Public Shared Function RecycleDataCarrier(ByVal companyCode As String, ByVal directory As Directory) As ValidationView

        logFile.LogSection("RecycleDataCarrier: Start")
        Try
            For Each contractorId As String In GDataProxy.GetContractorsId(companyCode)
                If Not NotImplementedContractor.ContainsKey(contractorId) Then
                    Dim request As New PermissionService.RecycleIdentificationRequest
                    request.ContractorId = contractorId
                    request.Identification = GetPermissionServiceDataCarrierDescriptor(directory.Descriptor)
                    Try
                        GAccessControlDTA.GetPermissionService.RecycleIdentification(request)
                    Catch e As Exception
                        logFile.Log(TraceLevel.TRACE_ERROR, e.ToString)
                        ' The unsupported case is recognised only by this exact message text.
                        If e.Message.Contains("The method 'RecycleIdentification' is not supported for the catalog") Then
                            NotImplementedContractor.Add(contractorId, contractorId)
                            logFile.Log(TraceLevel.TRACE_VERBOSE, "Contractor is excluded of recycling process")
                        Else
                            logFile.LogSection("RecycleDataCarrier: End")
                            Return New ValidationView(False)
                        End If
                    End Try
                End If
            Next contractorId
        Catch e As Exception
            logFile.Log(TraceLevel.TRACE_ERROR, e.ToString)
            logFile.LogSection("RecycleDataCarrier: End")
            Return New ValidationView(False)
        End Try

        logFile.LogSection("RecycleDataCarrier: End")
        Return New ValidationView(True)

    End Function

#End Region

End Class
