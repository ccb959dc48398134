Public Enum CreateBarcodePermissionsStatusEnum
    OK
    Success
    [Error]
    NoPrintableTickets
End Enum
