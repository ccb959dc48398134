''' <summary>
''' Status of CreateBarcodePermissions. The printer driver (002) reads the Cpbpr names, the DTA
''' provider (003) sets the others: OK and NoPrintableTickets print nothing (not concerned).
''' </summary>
Public Enum CreateBarcodePermissionsStatusEnum
    CpbprOK
    CpbprError
    CpbprNotConcerned
    Success = CpbprOK
    [Error] = CpbprError
    OK = CpbprNotConcerned
    NoPrintableTickets = CpbprNotConcerned
End Enum
