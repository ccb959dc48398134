''' <summary>
''' Hands out the one GGUI of the program, as GBasic.GBGlobal does for GB.
''' </summary>
Public Class GUIGlobal
    Friend Shared ReadOnly Instance As New GGUI

    Public ReadOnly Property GU() As GGUI
        Get
            Return Instance
        End Get
    End Property
End Class
