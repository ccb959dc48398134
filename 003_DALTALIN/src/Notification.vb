''' <summary>
''' Empty class; RedirectEnum beside it names add, remove, update.
''' </summary>
Public Class GNotification
    
End Class

Public Enum RedirectEnum
    [ADD]
    REMOVE
    UPDATE
End Enum
