''' <summary>
''' A more-info value of a request: its code and the value entered.
''' </summary>
Public Class GRMoreInfo
    Public Code As String = ""
    Public Value As String = ""
End Class
