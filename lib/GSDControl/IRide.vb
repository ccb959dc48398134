''' <summary>
''' Rides (passages at the access points) of the access control.
''' </summary>
Public Interface IRide
    ''' <summary>First: a permission is billed once, at its first ride; PerUsedDay: once per day it rode.</summary>
    Enum RideForInvoicingModeEnum
        First = 0
        PerUsedDay = 1
    End Enum
End Interface
