''' <summary>
''' A ride source.
''' </summary>
Public Interface IRide
    ''' <summary>First: a permission is billed once, at its first ride; PerUsedDay: once per day it rode.</summary>
    Enum RideForInvoicingModeEnum
        [Default]
        First = [Default]
        PerUsedDay
    End Enum
End Interface
