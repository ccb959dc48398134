''' <summary>
''' Holder of the one access-control library instance that every caller shares.
''' </summary>
Public Class GSDGlobal
    Private Shared ReadOnly SDControl As New GGSDControl

    Public ReadOnly Property GGSDC() As GGSDControl
        Get
            Return SDControl
        End Get
    End Property
End Class
