''' <summary>
''' A printing format.
''' </summary>
Public Class GPrintingFormat
End Class
