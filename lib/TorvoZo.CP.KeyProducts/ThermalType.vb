''' <summary>
''' The thermal print area of a card, as its chip flags give it. The DTA provider reads the values
''' under two sets of names.
''' </summary>
Public Enum ThermalType
    Unspecified
    NotPrintable
    OneTimePrintableFullSize
    OneTimePrintablePartialSize
    ThermoReWriteFullSize
    ThermoReWritePartialSize
    ThermoReWriteStripe
    ThermalEraseBarred = NotPrintable
    ThermalEraseFullsize = OneTimePrintableFullSize
    ThermalErasePartialSize = OneTimePrintablePartialSize
    ThermalReEraseFullSize = ThermoReWriteFullSize
    ThermalReErasePartialSize = ThermoReWritePartialSize
    ThermalReEraseStripe = ThermoReWriteStripe
End Enum
