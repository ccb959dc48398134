Partial Public Class GConfig
    ''' <summary>Where the HS2 access-control server is reached (GHandShake's requests and alive check).</summary>
    Public HS2ServerName As New GBString
    Public HS2ServerPort As Integer
End Class
