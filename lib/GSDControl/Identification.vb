''' <summary>
''' An identification of a data carrier.
''' </summary>
Public Class Identification
End Class
