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
        ''' <summary>The validity end date of the access-control permission, printed (003).</summary>
        FieldMinusEndDate
        FieldBarCode = ETFieldBarCode
    End Enum

    ''' <summary>The state of a print request, and a printer's answer to GetStatus.</summary>
    Public Enum ERequestStatus
        EPrintWaiting
        EPrinting
        EPrintFinished
        EPrintError
        EPrinterCouldNotPrint
        ' Encoding answers of the access control (003).
        RS_BAD_CARD
        RS_BAD_WRITE
        RS_DATA_CARRIER_FULL
        RS_ENCODE_ERROR
        RS_TICKET_NOT_ALLOWED
        RS_UNKNOWN_ERROR
    End Enum
End Module
