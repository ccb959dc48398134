''' <summary>
''' A ride source.
''' </summary>
Public Interface IRide
    Enum RideForInvoicingModeEnum
        [Default]
    End Enum
End Interface
