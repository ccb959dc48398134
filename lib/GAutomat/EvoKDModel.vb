''' <summary>The key detector beside an Evolis printer; the value is its place in the configurator's list.</summary>
Public Enum EvoKDModel
    KeyDetector = 0
    KeyDetectorEvoMAX = 1
End Enum
