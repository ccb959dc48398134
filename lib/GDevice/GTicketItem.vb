''' <summary>
''' A ticket item of a web reservation (id and version) that a request issues.
''' </summary>
Public Class GTicketItem
    Public Id As String
    Public Version As Integer

    Public Sub New(ByVal Id As String, ByVal Version As Integer)
        Me.Id = Id
        Me.Version = Version
    End Sub
End Class
