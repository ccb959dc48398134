''' <summary>
''' Pay-later data of a permission.
''' </summary>
Public Class PaylaterView
End Class
