''' <summary>Where the HS2 server is reached.</summary>
Public Class GConfig
    Public HS2ServerName As New GBString("")
    Public HS2ServerPort As Integer
End Class
