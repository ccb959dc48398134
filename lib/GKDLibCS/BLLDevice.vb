''' <summary>
''' The card encoder device.
''' </summary>
Public Class BLLDevice
End Class
