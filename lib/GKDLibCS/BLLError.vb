''' <summary>
''' Error codes of BLLException, whose message is the member's name.
''' </summary>
Public Enum BLLError
    BE_BADKEY
End Enum
