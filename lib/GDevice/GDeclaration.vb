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

    Public Enum EChipType
        ECT_BARCODE = 255
    End Enum

    Public Enum EPrinterType
        PT_COMMON
    End Enum

End Module
