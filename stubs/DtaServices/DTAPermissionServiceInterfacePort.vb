' Stand-in for the DTA permission web service that 003_DALTALIN (GAccessControlDTA.GetPermissionService) calls;
' hosted by stubs/SoapHost at .../DTAPermissionServiceInterfacePort. CreatePermission sells a permission on the
' carrier sent (a card gets one layer holding the serial number, a new barcode gets the next barcode number),
' GetPermissions reads back the ones not revoked, by card layer or by carrier, CommitTicketProduction and
' RevokePermission mark them. Everything is kept in DtaStore.
Imports DALTALIN.PermissionService

<WebService(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/permissionws")>
Public Class DTAPermissionServiceInterfacePort
    Inherits WebService

    Private Const Msgs As String = "http://www.torvozo.com/dta/saleschannel/v16/permmsgs"
    Private Const Ws As String = "http://www.torvozo.com/dta/saleschannel/v16/permissionws:"

    <WebMethod(), SoapDocumentMethod(Ws & "createPermissionIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function CreatePermission(<XmlElement([Namespace]:=Msgs)> ByVal CreatePermissionRequest As CreatePermissionRequest) As <XmlElement("CreatePermissionResponse", [Namespace]:=Msgs)> CreatePermissionResponse
        Dim r As CreatePermissionRequest = CreatePermissionRequest
        SyncLock DtaStore.Lock
            Dim n As Integer = DtaStore.Permissions.Count + 1
            ' The permission's id is its serial number, as GMPermission's cancel paths read one for the other.
            Dim p As New DtaStore.SoldPermission With {.Id = r.ContractorId & n.ToString("D6"), .SerialNumber = r.ContractorId & n.ToString("D6"), .ContractorId = r.ContractorId,
                .ValidFrom = r.PermissionStartDate, .ValidTo = r.PermissionStartDate.ToLocalTime().Date.AddDays(1).AddSeconds(-1)}
            Dim carrier As New DataCarrier With {.Identification = r.DataCarrier.Identification}
            If TypeOf carrier.Identification Is BarcodeIdentification Then
                ' A new barcode: the digits of the permission's serial number, printed as Interleaved 2 of 5.
                Dim code As String = "9" & New String(p.SerialNumber.Where(AddressOf Char.IsDigit).ToArray()).PadLeft(11, "0"c)
                carrier.Identification = New BarcodeIdentification(code, BarcodeSymbologyEnum.Interleaved_2Of5)
                carrier.Layers = {New BarcodeLayer With {.LayerAction = LayerActionEnum.Create, .Blocks = {New BarcodeBlock With {
                    .BarcodeSymbology = BarcodeSymbologyEnum.Interleaved_2Of5, .Data = Text.Encoding.ASCII.GetBytes(code), .XPosition = 100, .YPosition = 50, .Height = 100, .HeightSpecified = True}}}}
            Else
                Dim data As Byte() = Text.Encoding.ASCII.GetBytes(p.SerialNumber)
                carrier.Layers = {New RFCardLayer With {.LayerAction = LayerActionEnum.Create, .LayerNumber = CULng(n), .ApplicationNumber = 1, .CompanyNumber = CULng(Val(r.ContractorId)),
                    .ExpiryDate = p.ValidTo, .Data = data, .DataBitCount = CShort(data.Length * 8), .DataContainsDateInfo = True, .VarData = New Byte() {}}}
            End If
            p.Carrier = DtaStore.CarrierOf(carrier.Identification)
            p.Order = DTASalesServiceInterfacePort.NewOrder(r, p, n)
            DtaStore.Permissions.Add(p)
            Return New CreatePermissionResponse With {.Permission = New Permission With {.Id = p.Id, .SerialNumber = p.SerialNumber, .ValidTo = p.ValidTo}, .DataCarrier = carrier}
        End SyncLock
    End Function

    <WebMethod(), SoapDocumentMethod(Ws & "getPermissionsIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function GetPermissions(<XmlElement([Namespace]:=Msgs)> ByVal GetPermissionsRequest As GetPermissionsRequest) As <XmlElement("GetPermissionsResponse", [Namespace]:=Msgs)> GetPermissionsResponse
        Dim r As GetPermissionsRequest = GetPermissionsRequest
        Dim carrier As String = DtaStore.CarrierOf(r.DataCarrier.Identification)
        ' A card's layers are decoded: each holds the serial number of its permission.
        Dim serials As New List(Of String)
        If r.DataCarrier.Layers IsNot Nothing Then
            For Each l As Layer In r.DataCarrier.Layers
                If TypeOf l Is RFCardLayer Then serials.Add(Text.Encoding.ASCII.GetString(CType(l, RFCardLayer).Data))
            Next
        End If
        Dim found As New List(Of PermissionInfo)
        SyncLock DtaStore.Lock
            For Each p As DtaStore.SoldPermission In DtaStore.Permissions
                If p.Revoked OrElse Not p.IsOf(r.ContractorId) Then Continue For
                If If(serials.Count > 0, Not serials.Contains(p.SerialNumber), p.Carrier <> carrier) Then Continue For
                If r.OnlyValidOnes AndAlso p.ValidTo < Date.Now Then Continue For
                found.Add(New PermissionInfo With {.Identification = {r.DataCarrier.Identification}, .Permission = New PermissionDetails With {
                    .SerialNumber = p.SerialNumber, .Issued = p.ValidFrom, .IssuedSpecified = True, .Property = {
                        New Attribute With {.Key = "validFrom", .Value = New DateTimeAttributeValue With {.Value = p.ValidFrom}},
                        New Attribute With {.Key = "validTo", .Value = New DateTimeAttributeValue With {.Value = p.ValidTo}}}}})
            Next
        End SyncLock
        Return New GetPermissionsResponse With {.Permissions = found.ToArray()}
    End Function

    <WebMethod(), SoapDocumentMethod(Ws & "commitTicketProductionIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function CommitTicketProduction(<XmlElement([Namespace]:=Msgs)> ByVal CommitTicketProductionRequest As CommitTicketProductionRequest) As <XmlElement("CommitTicketProductionResponse", [Namespace]:=Msgs)> CommitTicketProductionResponse
        SyncLock DtaStore.Lock
            Dim p As DtaStore.SoldPermission = DtaStore.Find(CStr(CommitTicketProductionRequest.Item))
            If p Is Nothing Then Throw New SoapException("PermissionNotFoundException", SoapException.ClientFaultCode)
            p.Committed = True
        End SyncLock
        Return New CommitTicketProductionResponse()
    End Function

    <WebMethod(), SoapDocumentMethod(Ws & "revokePermissionIn", Use:=Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function RevokePermission(<XmlElement([Namespace]:=Msgs)> ByVal RevokePermissionRequest As RevokePermissionRequest) As <XmlElement("RevokePermissionResponse", [Namespace]:=Msgs)> RevokePermissionResponse
        SyncLock DtaStore.Lock
            Dim p As DtaStore.SoldPermission = DtaStore.Find(CStr(RevokePermissionRequest.Item))
            If p IsNot Nothing Then p.Revoked = True
            Return New RevokePermissionResponse With {.Successful = p IsNot Nothing}
        End SyncLock
    End Function
End Class
