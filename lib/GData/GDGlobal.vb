''' <summary>
''' Reaches the one shared GGData of the program.
''' </summary>
Public Class GDGlobal
    Private Shared ReadOnly Instance As New GGData

    Public ReadOnly Property GD() As GGData
        Get
            Return Instance
        End Get
    End Property
End Class
