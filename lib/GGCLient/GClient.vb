''' <summary>
''' A client of the program.
''' </summary>
Public Class GClient
End Class
