''' <summary>
''' Enums of the device library.
''' </summary>
Partial Public Module GDeclaration
    Public Enum EBarCodeFormat
        BCF_NONE
        BCF_CODE39
        BCF_CODE128
        BCF_I25
    End Enum

    Public Enum EFieldType
        FieldBarCode
        FieldMinusEndDate
    End Enum

    Public Enum EChipType
        ECT_BARCODE = 255
    End Enum

    Public Enum EPrinterType
        PT_COMMON
    End Enum

    Public Enum ERequestStatus
        RS_OK
        RS_BAD_CARD
        RS_BAD_WRITE
        RS_DATA_CARRIER_FULL
        RS_ENCODE_ERROR
        RS_TICKET_NOT_ALLOWED
        RS_UNKNOWN_ERROR
    End Enum

End Module
