''' <summary>The error of a failed exchange: the server's error number, or -1 when it could not be reached.</summary>
Public Class GError
    Public ErrNumber As Integer
    Public message As Exception
End Class
