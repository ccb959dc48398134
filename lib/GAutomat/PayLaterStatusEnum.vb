''' <summary>
''' Three pay-later states; None is zero, so an unset value reads as None.
''' </summary>
Public Enum PayLaterStatusEnum
    None
    Credit
    Debit
End Enum
