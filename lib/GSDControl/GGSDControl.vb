''' <summary>
''' The global state of the access-control library.
''' </summary>
Public Class GGSDControl
End Class
