''' <summary>
''' Holder of the one data library instance that every caller shares.
''' </summary>
Public Class GDGlobal
    Private Shared ReadOnly Data As New GGData

    Public ReadOnly Property GD() As GGData
        Get
            Return Data
        End Get
    End Property
End Class
