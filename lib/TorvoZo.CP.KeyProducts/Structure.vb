''' <summary>
''' The body of a card (its chip flags). The values follow the service's FlexSpaceStructureEnum.
''' </summary>
Public Enum [Structure]
    IsoId1Laminated
    IsoId1Paper
    IsoId1Plastics
    KeyRing
    KeyWrist
    Unspecified = 255
End Enum
