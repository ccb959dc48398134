''' <summary>
''' Hands out the one GGDevice of the program, as GBasic.GBGlobal does for GB.
''' </summary>
Public Class GDevGlobal
    Friend Shared ReadOnly Instance As New GGDevice

    Public ReadOnly Property GDev() As GGDevice
        Get
            Return Instance
        End Get
    End Property
End Class
