''' <summary>
''' Outcome of a key-card or barcode read: found, no reader, no card, or nothing readable.
''' </summary>
Public Enum CheckKCStatus
    OK
    NoReader
    NoCard
    ReadError
End Enum
