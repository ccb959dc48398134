' The memory of the DTA stand-in (stubs/DtaServices): the permissions that CreatePermission sold and the orders
' they were sold in, shared by the permission and sales service stand-ins of one host, so what one call sells,
' the next reads back. A permission is valid from its start date to the end of that day.
Imports DALTALIN

Public Class DtaStore
    Public Class SoldPermission
        Public Id As String
        Public SerialNumber As String
        Public ContractorId As String
        ''' <summary>The carrier it was sold on: "chip-serial" of a card, or the barcode or generic identificator.</summary>
        Public Carrier As String
        Public ValidFrom As Date
        Public ValidTo As Date
        Public Committed As Boolean
        Public Revoked As Boolean
        Public Order As SalesService.Order
    End Class

    Public Shared ReadOnly Permissions As New List(Of SoldPermission)
    Public Shared ReadOnly Lock As New Object

    ''' <summary>The carrier key of an identification of either service.</summary>
    Public Shared Function CarrierOf(ByVal Identification As Object) As String
        If TypeOf Identification Is PermissionService.DataCarrierDescriptor Then
            Dim d As PermissionService.DataCarrierDescriptor = Identification
            Return d.ChipId & "-" & d.SerialNumber
        ElseIf TypeOf Identification Is SalesService.DataCarrierDescriptor Then
            Dim d As SalesService.DataCarrierDescriptor = Identification
            Return d.ChipId & "-" & d.SerialNumber
        ElseIf Identification IsNot Nothing Then
            Return CStr(CallByName(Identification, "Identificator", CallType.Get))
        End If
        Return ""
    End Function

    Public Shared Function Find(ByVal IdOrSerialNumber As String) As SoldPermission
        Return Permissions.Find(Function(p) p.Id = IdOrSerialNumber OrElse p.SerialNumber = IdOrSerialNumber)
    End Function
End Class
