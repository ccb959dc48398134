''' <summary>The lock key of this computer, that the DTA provider (003) finds its cash desk by.</summary>
Partial Public Class GGBasic
    ''' <summary>The computer's lock key: its name.</summary>
    Public Function LockKey(ByRef Key As GBString) As Boolean
        Key.Value = Environment.MachineName
        Return Key.Value <> ""
    End Function
End Class
