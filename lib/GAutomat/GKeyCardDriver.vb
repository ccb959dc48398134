''' <summary>
''' Base of the key-card reader/encoder drivers: the card's data is text, one "key=value" a line
''' (DataCarrierId, Privilege, Blocked, Monetic, PayLater, Permission).
''' </summary>
Public MustInherit Class GKeyCardDriver
    Public ExternalAntenna As Boolean
    ''' <summary>False when no card is on the antenna.</summary>
    Public MustOverride Function ReadCard(ByRef Data As String) As Boolean
    Public MustOverride Function WriteCard(ByVal Data As String) As Boolean
End Class
