''' <summary>
''' Holder of the one client library instance that every caller shares.
''' </summary>
Public Class GGCGlobal
    Friend Shared ReadOnly Client As New GGGCLient

    Public ReadOnly Property GGC() As GGGCLient
        Get
            Return Client
        End Get
    End Property
End Class
