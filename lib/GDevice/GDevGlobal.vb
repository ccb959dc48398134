''' <summary>
''' Entry point of the device library: every instance hands out the one GGDevice of the process.
''' </summary>
Public Class GDevGlobal
    Private Shared ReadOnly MyGDev As New GGDevice

    Public ReadOnly Property GDev As GGDevice
        Get
            Return MyGDev
        End Get
    End Property
End Class
