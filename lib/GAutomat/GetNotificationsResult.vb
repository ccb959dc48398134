''' <summary>
''' The outcome of getting notifications; an answer starts as Undefined until it is set to Ok.
''' </summary>
Public Enum GetNotificationsResult
    Ok
    Undefined
End Enum
