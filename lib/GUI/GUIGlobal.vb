''' <summary>
''' Holder of the one user-interface library instance that every caller shares.
''' </summary>
Public Class GUIGlobal
    Private Shared ReadOnly UI As New GGUI

    Public ReadOnly Property GU() As GGUI
        Get
            Return UI
        End Get
    End Property
End Class
