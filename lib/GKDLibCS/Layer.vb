''' <summary>
''' A layer of a data carrier directory.
''' </summary>
Public Class Layer
End Class
