''' <summary>A data carrier: chip type, serial number and the Luhn digit that checks both, and the printed code's symbology.</summary>
Public Class DataCarrierIdView
    Public Property ChipID As Integer
    Public Property SerialNumber As String
    Public Property LuhnNumber As String
    Public Property Symbology As SymbologyEnum
End Class
