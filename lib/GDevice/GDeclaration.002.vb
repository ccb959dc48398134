Partial Public Module GDeclaration
    ''' <summary>The kinds of field printed on a ticket.</summary>
    Public Enum EFieldType
        ETFieldString
        ETFieldGroup
        ETFieldDate
        ETFieldImage
        ETFieldLogoGroup
        ETFieldBarCode
        ETFieldAccessControlSerialNumber
        ETFieldAccessControlSerialNumberCheckNumber
        ETFieldAccessControlSerialNumberPermission
        ETFieldAccessControlSerialNumberStock
        ETFieldAccessControlSerialNumberStockPermission
        ETFieldAccessControlBarcode
    End Enum

    ''' <summary>The state of a print request, and a printer's answer to GetStatus.</summary>
    Public Enum ERequestStatus
        EPrintWaiting
        EPrinting
        EPrintFinished
        EPrintError
        EPrinterCouldNotPrint
    End Enum
End Module
