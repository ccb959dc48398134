''' <summary>
''' The global state of the device library.
''' </summary>
Public Class GGDevice
End Class
