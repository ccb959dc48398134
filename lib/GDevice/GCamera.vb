''' <summary>
''' The camera settings of this computer: which capture layer to use and the driver's index.
''' </summary>
Public Class GCamera
    Public DirectShow As Boolean
    Public NumDriver As Integer
End Class
