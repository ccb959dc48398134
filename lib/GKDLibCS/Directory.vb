''' <summary>
''' The directory of layers of a data carrier.
''' </summary>
Public Class Directory
End Class
