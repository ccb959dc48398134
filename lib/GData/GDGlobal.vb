''' <summary>
''' Hands out the one GGData of the program, as GBasic.GBGlobal does for GB.
''' </summary>
Public Class GDGlobal
    Friend Shared ReadOnly Instance As New GGData

    Public ReadOnly Property GD() As GGData
        Get
            Return Instance
        End Get
    End Property
End Class
