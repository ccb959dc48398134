''' <summary>
''' Settings shared by the access-control providers. ReadOnlyModeForCoder: the coder only reads
''' a card's identification and writes no layer.
''' </summary>
Public Class GSDCommonConfig
    Public ReadOnlyModeForCoder As Boolean
End Class
