Partial Public Class GGBasic
    ''' <summary>The season chosen instead of the current one; empty for the current season.</summary>
    Public ActiveSeasonCode As String = ""

    Public Function IsSeasonCurrent() As Boolean
        Return ActiveSeasonCode = ""
    End Function

    ''' <summary>
    ''' The lock key of this computer, by which its cash desk is registered (the CashDesk row's
    ''' LockKey): the computer's name. False when it can't be read.
    ''' </summary>
    Public Function LockKey(ByRef Key As GBString) As Boolean
        Key.Value = Environment.MachineName
        Return Not String.IsNullOrEmpty(Key.Value)
    End Function

    ''' <summary>
    ''' True when FileName exists and no one holds it open (it can be opened alone), so it may be
    ''' written or deleted; Shared True asks only that it can be read.
    ''' </summary>
    Public Function FileIsAccessible(ByVal FileName As String, ByVal [Shared] As Boolean) As Boolean
        If Not IO.File.Exists(FileName) Then Return False
        Try
            Using IO.File.Open(FileName, IO.FileMode.Open, IO.FileAccess.Read, If([Shared], IO.FileShare.ReadWrite, IO.FileShare.None))
            End Using
            Return True
        Catch ex As IO.IOException
            Return False
        End Try
    End Function
End Class
