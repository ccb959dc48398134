''' <summary>
''' Reaches the one shared client layer of the program.
''' </summary>
Public Class GGCGlobal
    Private Shared ReadOnly Instance As New GGCClient

    Public ReadOnly Property GGC() As GGCClient
        Get
            Return Instance
        End Get
    End Property
End Class
