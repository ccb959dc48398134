' Stand-in for the key-card reader/encoder: the card on its antenna is the file Devices/KeyCard.txt
' (no file: no card); a write replaces it and is logged in Devices/KeyCard.log.
Public Class KeyCardEncoder
    Inherits GAutomat.GKeyCardDriver

    Public Overrides Function ReadCard(ByRef Data As String) As Boolean
        If Not IO.File.Exists(Devices.File("KeyCard.txt")) Then Return False
        Data = IO.File.ReadAllText(Devices.File("KeyCard.txt"))
        Return True
    End Function

    Public Overrides Function WriteCard(ByVal Data As String) As Boolean
        If Not IO.File.Exists(Devices.File("KeyCard.txt")) Then Return False
        IO.File.WriteAllText(Devices.File("KeyCard.txt"), Data)
        Devices.Log("KeyCard.log", "write" & vbLf & Data)
        Return True
    End Function
End Class
