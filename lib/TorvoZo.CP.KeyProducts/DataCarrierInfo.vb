''' <summary>
''' What a card's chip flags tell: maker, body, thermal print area and information flags. The
''' flags are read byte by byte: maker, structure, thermal type, information flags.
''' </summary>
Public Class DataCarrierInfo
    Public Manufacturer As New Manufacturer
    Public [Structure] As [Structure] = [Structure].Unspecified
    Public ThermalType As ThermalType = ThermalType.Unspecified
    Public InfoFlags As InfoFlags

    Public Shared Function ParseCardFlags(ByVal ChipFlags As Byte()) As DataCarrierInfo
        Dim info As New DataCarrierInfo
        If ChipFlags.Length > 0 Then info.Manufacturer.Code = ChipFlags(0)
        If ChipFlags.Length > 1 Then info.Structure = CType(ChipFlags(1), [Structure])
        If ChipFlags.Length > 2 Then info.ThermalType = CType(ChipFlags(2), ThermalType)
        If ChipFlags.Length > 3 Then info.InfoFlags = CType(ChipFlags(3), InfoFlags)
        Return info
    End Function
End Class
