Imports GBasic
Imports GHandShake

''' <summary>
''' How the sale reaches the access-control server: its name and port, the issuer and receiver
''' of each request, and the time of day at which a new validity day starts (DayChange).
''' </summary>
Public Class AccessControlCommunicationView
    Public Property HS2ServerName As String
    Public Property HS2ServerPort As Integer
    Public Property IssuerID As String
    Public Property ReceiverID As String
    Public Property DayChange As Date

    Public Function Translate() As GConfig
        Dim cfg As New GConfig
        cfg.HS2ServerName = New GBString(HS2ServerName)
        cfg.HS2ServerPort = HS2ServerPort
        Return cfg
    End Function
End Class
