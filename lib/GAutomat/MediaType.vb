''' <summary>The card size held in a printer's stack.</summary>
Public Enum MediaType
    L
    XL
End Enum
