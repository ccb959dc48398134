Public Enum CreateBarcodePermissionsStatusEnum
    CpbprOK
    CpbprError
    CpbprNotConcerned
End Enum
