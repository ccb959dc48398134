''' <summary>
''' Hands out the one GGSDControl of the program, as GBasic.GBGlobal does for GB.
''' </summary>
Public Class GSDGlobal
    Friend Shared ReadOnly Instance As New GGSDControl

    Public ReadOnly Property GGSDC() As GGSDControl
        Get
            Return Instance
        End Get
    End Property
End Class
