''' <summary>The kinds of rows of the tmpInfoLabel table.</summary>
Public Enum GGCTypeOrder
    GGCTOInfo = 1
End Enum
