''' <summary>
''' A more-info value of a request.
''' </summary>
Public Class GRMoreInfo
End Class
