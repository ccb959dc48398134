''' <summary>
''' The maker of a card, by its code in the chip flags.
''' </summary>
Public Class Manufacturer
    Public Code As Byte
End Class
