''' <summary>
''' Integer status codes: Success is 0, 1 through 13 form one contiguous run, and 98 and 99 sit
''' apart at the top, so callers comparing raw integers depend on these exact values.
''' </summary>
Public Enum GetOrderError As Integer
    Success = 0
    ErrNoExist = 1
    ErrCanceled = 2
    ErrAlreadyProduced = 3
    ErrNotPrintable = 4
    ErrContactNotB2C = 5
    ErrTooComplex = 6
    ErrProductNotFound = 7
    ErrConsumerCategoryNotFound = 8
    ErrEmptyReservedOrder = 9
    ErrNegativeQuantity = 10
    ErrUnconsistantQuantity = 11
    ErrInvalidConfirmationNumber = 12
    ErrBlockedReservedOrder = 13
    ErrInvalidProduct = 98
    ErrDTANotConfigured = 99
End Enum
