''' <summary>
''' Answer of GAccessControl.IsDataCarrierBlocked: whether a card is blocked.
''' </summary>
Public Enum DataCarrierStatusEnum
    NotBlocked
    Blocked
End Enum
