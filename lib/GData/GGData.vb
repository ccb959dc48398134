''' <summary>
''' The global state of the data library.
''' </summary>
Public Class GGData
End Class
