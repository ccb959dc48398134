' Stand-in for the contractor's system (see ContractorSystemService.vb): the in-memory store behind the
' service. The catalogue and the contractor's data are read from Catalog.xml and Contractor.xml beside
' the assembly; what BookOrders books is kept as permissions that the other calls read, cancel and block.
Imports System.IO
Imports System.Web
Imports System.Web.Services.Protocols
Imports LorvaNor

Public Module ContractorStore

    Private ReadOnly gate As New Object()
    Private ReadOnly permissions As New List(Of Permission)
    Private ReadOnly owners As New Dictionary(Of Permission, String)
    ' "orderId/itemId" of each permission: CancelItems cancels all permissions of one order item.
    Private ReadOnly items As New Dictionary(Of Permission, String)
    Private lastNumber As Integer

    Private Function Load(Of T)(ByVal file As String) As T
        Using s As Stream = IO.File.OpenRead(Path.Combine(HttpRuntime.BinDirectory, file))
            Return CType(New XmlSerializer(GetType(T)).Deserialize(s), T)
        End Using
    End Function

    Private Function Fault(ByVal message As String) As SoapException
        Return New SoapException(message, SoapException.ClientFaultCode)
    End Function

    Private Function NewError(Of T As {ErrorInformation, New})(ByVal code As String, ByVal message As String) As T
        Return New T With {.ErrorCode = code, .ErrorMessage = message}
    End Function

    ''' <summary>Only the contractor named in Contractor.xml is served.</summary>
    Public Sub Authenticate(ByVal header As AuthenticationHeader)
        If header Is Nothing OrElse String.IsNullOrEmpty(header.UserName) Then Throw Fault("Authentication header missing")
        If header.ContractorId <> Load(Of Contractor)("Contractor.xml").Id Then Throw Fault("Unknown contractor " & header.ContractorId)
    End Sub

    Public Function GetProductCatalog(ByVal contractorId As String) As Catalog
        Return Load(Of Catalog)("Catalog.xml")
    End Function

    Public Function GetContractorData(ByVal contractorId As String) As Contractor
        Return Load(Of Contractor)("Contractor.xml")
    End Function

    Public Function GetVersion(ByVal contractorId As String) As LorvaNor.Version
        Return New LorvaNor.Version With {.Major = 9, .Minor = 0, .Build = 0, .Description = "contractor system stand-in"}
    End Function

    Public Function CheckOnlineStatus(ByVal contractorId As String) As AccessLocationItem()
        Dim locations As LocationDescriptor() = If(GetContractorData(contractorId).AccessLocations, New LocationDescriptor() {})
        Return locations.Select(Function(l) New AccessLocationItem With {.AccessLocationId = l.Id, .Name = l.Name, .SystemOnlineFlag = True}).ToArray()
    End Function

    ''' <summary>
    ''' Each order item of a known product gives Quantity permissions, valid from the item's ValidFrom
    ''' (else the order's date, else today) for Value days (a TicketOrderItem's Value in days, else 1),
    ''' each with the identification given in its ticket item or a new barcode.
    ''' </summary>
    Public Function BookOrders(ByVal contractorId As String, ByVal orders As OrderInformation()) As OrderConfirmation()
        Dim productIds As String() = GetProductCatalog(contractorId).Products.Select(Function(p) p.Id).ToArray()
        Dim result As New List(Of OrderConfirmation)
        SyncLock gate
            For Each info As OrderInformation In If(orders, New OrderInformation() {})
                Dim order As Order = info.Order
                Dim confirmation As New OrderConfirmation()
                Dim orderItems As OrderItem() = If(order Is Nothing, Nothing, order.OrderItems)
                Dim unknown As OrderItem = If(orderItems, New OrderItem() {}).FirstOrDefault(Function(i) Not productIds.Contains(i.ProductId))
                If orderItems Is Nothing OrElse orderItems.Length = 0 Then
                    confirmation.ErrorInformation = NewError(Of ErrorInformation)("EmptyOrder", "The order has no items")
                ElseIf unknown IsNot Nothing Then
                    confirmation.ErrorInformation = NewError(Of ErrorInformation)("UnknownProduct", "Unknown product " & unknown.ProductId)
                Else
                    lastNumber += 1
                    confirmation.OrderId = If(String.IsNullOrEmpty(order.Id), "O" & lastNumber, order.Id)
                    confirmation.ConfirmationNumber = "C" & lastNumber
                    Dim tickets As New List(Of TicketItem)
                    For n As Integer = 0 To orderItems.Length - 1
                        Dim item As OrderItem = orderItems(n)
                        Dim itemId As String = If(String.IsNullOrEmpty(item.Id), (n + 1).ToString(), item.Id)
                        Dim ticket As TicketOrderItem = TryCast(item, TicketOrderItem)
                        Dim start As Date = If(ticket IsNot Nothing AndAlso ticket.ValidFromSpecified, ticket.ValidFrom, If(order.Date = Date.MinValue, Date.Today, order.Date))
                        Dim days As Decimal = If(ticket IsNot Nothing AndAlso ticket.Value IsNot Nothing AndAlso ticket.Value.Unit = ValueUnitEnum.Day, ticket.Value.Amount, 1D)
                        For q As Integer = 0 To CInt(Math.Max(1UL, item.Quantity)) - 1
                            lastNumber += 1
                            Dim given As TicketItem = If(ticket IsNot Nothing AndAlso ticket.TicketItems IsNot Nothing AndAlso q < ticket.TicketItems.Length, ticket.TicketItems(q), Nothing)
                            Dim ids As Identification() = If(given IsNot Nothing AndAlso given.Identifications IsNot Nothing, given.Identifications,
                                New Identification() {New BarcodeIdentification With {.Code = (100000000 + lastNumber).ToString(), .Symbology = BarcodeSymbologyEnum.Code_39}})
                            Dim permission As New Permission With {.SerialNumber = (1000000 + lastNumber).ToString(), .ProductId = item.ProductId,
                                .OrderId = confirmation.OrderId, .TicketItemId = "T" & lastNumber, .Identifications = ids,
                                .ValidityStartDate = start, .ValidityEndDate = start.Date.AddDays(CDbl(days)).AddSeconds(-1), .Attributes = item.Attributes,
                                .HistoryEntries = New HistoryEntry() {New SalesHistoryEntry With {.Id = "H" & lastNumber, .UsageTime = Date.Now, .Usage = UsageEnum.Sale, .OrderId = confirmation.OrderId, .Seller = info.Seller}}}
                            permissions.Add(permission)
                            owners(permission) = contractorId
                            items(permission) = confirmation.OrderId & "/" & itemId
                            tickets.Add(New TicketItem With {.Id = permission.TicketItemId, .Identifications = ids, .PermissionSerialNumber = permission.SerialNumber, .Attributes = item.Attributes})
                        Next
                    Next
                    confirmation.TicketItems = tickets.ToArray()
                End If
                result.Add(confirmation)
            Next
        End SyncLock
        Return result.ToArray()
    End Function

    Private Function Own(ByVal contractorId As String) As IEnumerable(Of Permission)
        Return permissions.Where(Function(p) owners(p) = contractorId)
    End Function

    Private Function Find(ByVal contractorId As String, ByVal serial As String) As Permission
        Return Own(contractorId).FirstOrDefault(Function(p) p.SerialNumber = serial)
    End Function

    ''' <summary>Cancels the found permissions; error when none was found or all were cancelled already.</summary>
    Private Function Cancel(ByVal found As Permission(), ByVal err As CancelationError) As CancelationError
        If found.Length = 0 Then
            err.ErrorCode = "UnknownItem" : err.ErrorMessage = "No such item"
        ElseIf found.All(Function(p) p.Cancelled) Then
            err.ErrorCode = "AlreadyCancelled" : err.ErrorMessage = "The item was cancelled already"
        Else
            For Each p As Permission In found
                p.Cancelled = True
            Next
            Return Nothing
        End If
        Return err
    End Function

    Public Function CancelItems(ByVal contractorId As String, ByVal identifiers As ItemIdentifier()) As CancelationError()
        SyncLock gate
            Return If(identifiers, New ItemIdentifier() {}).Select(Function(i) Cancel(Own(contractorId).Where(Function(p) items(p) = i.OrderId & "/" & i.ItemId).ToArray(),
                New CancelationError With {.ItemId = i.ItemId})).Where(Function(e) e IsNot Nothing).ToArray()
        End SyncLock
    End Function

    Public Function CancelTicketItems(ByVal contractorId As String, ByVal identifiers As TicketItemIdentifier()) As CancelationError()
        SyncLock gate
            Return If(identifiers, New TicketItemIdentifier() {}).Select(Function(i) Cancel(Own(contractorId).Where(Function(p) p.OrderId = i.OrderId AndAlso p.TicketItemId = i.TicketItemId).ToArray(),
                New CancelationError With {.TicketItemId = i.TicketItemId})).Where(Function(e) e IsNot Nothing).ToArray()
        End SyncLock
    End Function

    ''' <summary>Two identifications are the same when they serialize alike.</summary>
    Private Function Key(ByVal id As Identification) As String
        Using w As New StringWriter()
            Call New XmlSerializer(GetType(Identification)).Serialize(w, id)
            Return w.ToString()
        End Using
    End Function

    Private Function WithIdentification(ByVal contractorId As String, ByVal id As Identification) As Permission()
        Dim k As String = Key(id)
        Return Own(contractorId).Where(Function(p) p.Identifications IsNot Nothing AndAlso p.Identifications.Any(Function(i) Key(i) = k)).ToArray()
    End Function

    ''' <summary>Blocking an identification blocks the permissions it carries.</summary>
    Public Function BlockIdentifications(ByVal contractorId As String, ByVal callItems As BlockIdentificationCallItem()) As IdentificationError()
        Dim errors As New List(Of IdentificationError)
        SyncLock gate
            For Each c As BlockIdentificationCallItem In If(callItems, New BlockIdentificationCallItem() {})
                Dim found As Permission() = WithIdentification(contractorId, c.Identification)
                If found.Length = 0 Then
                    errors.Add(New IdentificationError With {.Identification = c.Identification, .ErrorCode = "UnknownIdentification", .ErrorMessage = "No permission carries this identification"})
                End If
                For Each p As Permission In found
                    p.Blocked = True : p.BlockingReason = c.BlockingReason : p.BlockingReasonSpecified = True
                Next
            Next
        End SyncLock
        Return errors.ToArray()
    End Function

    Public Function UnblockIdentifications(ByVal contractorId As String, ByVal identifications As Identification()) As IdentificationError()
        Dim errors As New List(Of IdentificationError)
        SyncLock gate
            For Each id As Identification In If(identifications, New Identification() {})
                Dim found As Permission() = WithIdentification(contractorId, id).Where(Function(p) p.Blocked).ToArray()
                If found.Length = 0 Then
                    errors.Add(New IdentificationError With {.Identification = id, .ErrorCode = "NotBlocked", .ErrorMessage = "No blocked permission carries this identification"})
                End If
                For Each p As Permission In found
                    p.Blocked = False : p.BlockingReasonSpecified = False
                Next
            Next
        End SyncLock
        Return errors.ToArray()
    End Function

    ''' <summary>Runs change on each permission named; an unknown serial number gives a PermissionError.</summary>
    Private Function ForEachSerial(ByVal contractorId As String, ByVal serials As IEnumerable(Of String), ByVal change As Func(Of Integer, Permission, String)) As PermissionError()
        Dim errors As New List(Of PermissionError)
        SyncLock gate
            Dim n As Integer = 0
            For Each s As String In serials
                Dim p As Permission = Find(contractorId, s)
                Dim problem As String = If(p Is Nothing, "Unknown permission serial number " & s, change(n, p))
                If problem IsNot Nothing Then errors.Add(New PermissionError With {.PermissionSerialNumber = s, .ErrorCode = If(p Is Nothing, "UnknownPermission", "Refused"), .ErrorMessage = problem})
                n += 1
            Next
        End SyncLock
        Return errors.ToArray()
    End Function

    Public Function BlockPermissions(ByVal contractorId As String, ByVal callItems As BlockPermissionCallItem()) As PermissionError()
        callItems = If(callItems, New BlockPermissionCallItem() {})
        Return ForEachSerial(contractorId, callItems.Select(Function(c) c.PermissionSerialNumber),
            Function(n, p)
                If p.Cancelled Then Return "The permission is cancelled"
                p.Blocked = True : p.BlockingReason = callItems(n).BlockingReason : p.BlockingReasonSpecified = callItems(n).BlockingReasonSpecified
                Return Nothing
            End Function)
    End Function

    Public Function UnblockPermissions(ByVal contractorId As String, ByVal serials As String()) As PermissionError()
        Return ForEachSerial(contractorId, If(serials, New String() {}),
            Function(n, p)
                If Not p.Blocked Then Return "The permission is not blocked"
                p.Blocked = False : p.BlockingReasonSpecified = False
                Return Nothing
            End Function)
    End Function

    Public Function UpdatePermissions(ByVal contractorId As String, ByVal callItems As UpdatePermissionCallItem()) As PermissionError()
        callItems = If(callItems, New UpdatePermissionCallItem() {})
        Return ForEachSerial(contractorId, callItems.Select(Function(c) c.PermissionSerialNumber),
            Function(n, p)
                Dim c As UpdatePermissionCallItem = callItems(n)
                If p.Cancelled Then Return "The permission is cancelled"
                If c.SuspendInfo IsNot Nothing Then p.SuspendInfo = c.SuspendInfo
                If c.NewValidityEndDateSpecified Then p.ValidityEndDate = c.NewValidityEndDate
                If c.NewExpiryDateSpecified Then p.ExpiryDate = c.NewExpiryDate : p.ExpiryDateSpecified = True
                If c.NewDisplayText IsNot Nothing Then p.DisplayText = c.NewDisplayText
                If c.UpdateIdentificationsSpecified AndAlso c.UpdateIdentifications Then p.Identifications = c.Identification
                Return Nothing
            End Function)
    End Function

    Public Function GetPermission(ByVal contractorId As String, ByVal serial As String) As Permission
        SyncLock gate
            Dim p As Permission = Find(contractorId, serial)
            If p Is Nothing Then Throw Fault("Unknown permission serial number " & serial)
            Return p
        End SyncLock
    End Function

    ''' <summary>
    ''' The contractor's permissions, of one identification when given, overlapping the dates given
    ''' (a bound is used only when its Specified flag is set), and only the usable ones (neither
    ''' cancelled nor blocked) when OnlyValidOnes.
    ''' </summary>
    Public Function GetPermissions(ByVal contractorId As String, ByVal identification As Identification, ByVal startDate As Date, ByVal startDateSpecified As Boolean,
                                   ByVal endDate As Date, ByVal endDateSpecified As Boolean, ByVal onlyValidOnes As Boolean) As Permission()
        SyncLock gate
            Dim found As IEnumerable(Of Permission) = If(identification Is Nothing, Own(contractorId), WithIdentification(contractorId, identification))
            Return found.Where(Function(p) (Not startDateSpecified OrElse p.ValidityEndDate >= startDate) AndAlso
                                           (Not endDateSpecified OrElse p.ValidityStartDate <= endDate) AndAlso
                                           (Not onlyValidOnes OrElse Not (p.Cancelled OrElse p.Blocked))).ToArray()
        End SyncLock
    End Function

    ''' <summary>A permission is consumed once it passed an access point (PassGate); FirstUsage is its first passage.</summary>
    Public Function CheckOrderConsumptionStatus(ByVal contractorId As String, ByVal identifiers As ConsumptionIdentifier()) As ConsumptionItem()
        Dim result As New List(Of ConsumptionItem)
        SyncLock gate
            For Each i As ConsumptionIdentifier In If(identifiers, New ConsumptionIdentifier() {})
                Dim p As Permission = Find(contractorId, i.PermissionSerialNumber)
                Dim first As AccessHistoryEntry = If(p Is Nothing, Nothing, p.HistoryEntries.OfType(Of AccessHistoryEntry)().FirstOrDefault())
                result.Add(New ConsumptionItem With {.PermissionSerialNumber = i.PermissionSerialNumber, .Consumed = first IsNot Nothing,
                    .FirstUsage = If(first Is Nothing, Date.MinValue, first.UsageTime), .FirstUsageSpecified = first IsNot Nothing,
                    .ErrorInformation = If(p Is Nothing, NewError(Of ErrorInformation)("UnknownPermission", "Unknown permission serial number " & i.PermissionSerialNumber), Nothing)})
            Next
        End SyncLock
        Return result.ToArray()
    End Function

    ''' <summary>
    ''' The turnstile of the contractor's access location given (Contractor.xml): a permission that is neither cancelled
    ''' nor blocked passes within its validity, and the passage is written in its history; answers whether it passed.
    ''' </summary>
    Public Function PassGate(ByVal serial As String, ByVal accessLocationId As String) As Boolean
        Dim location As LocationDescriptor = GetContractorData(Nothing).AccessLocations.FirstOrDefault(Function(l) l.Id = accessLocationId)
        SyncLock gate
            Dim p As Permission = permissions.FirstOrDefault(Function(x) x.SerialNumber = serial)
            If location Is Nothing OrElse p Is Nothing OrElse p.Cancelled OrElse p.Blocked OrElse Date.Now < p.ValidityStartDate OrElse Date.Now > p.ValidityEndDate Then Return False
            Dim passages As Integer = p.HistoryEntries.OfType(Of AccessHistoryEntry)().Count()
            p.HistoryEntries = p.HistoryEntries.Concat({New AccessHistoryEntry With {.Id = "A" & serial & "-" & (passages + 1), .UsageTime = Date.Now,
                .Usage = UsageEnum.Entry, .PassageCounter = CULng(passages + 1), .EnteredLocationName = location.Name}}).ToArray()
            Return True
        End SyncLock
    End Function

End Module
