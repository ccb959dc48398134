''' <summary>
''' An error of the card encoder.
''' </summary>
Public Class BLLException
End Class
