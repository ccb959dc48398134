''' <summary>
''' Enums of the device library.
''' </summary>
Partial Public Module GDeclaration
    Public Enum EBarCodeFormat
        ''' <summary>Interleaved 2 of 5, the format the ticket printer (002) draws (its format 0).</summary>
        BCF_I25 = 0
        BCF_CODE39
        BCF_CODE128
        BCF_NONE = -1
    End Enum

    Public Enum EChipType
        ECT_BARCODE = 12
    End Enum

    Public Enum EPrinterType
        PT_COMMON
    End Enum

End Module
