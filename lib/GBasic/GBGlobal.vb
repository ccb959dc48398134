''' <summary>
''' Hands out the program's one GGBasic: every part's "New GBasic.GBGlobal" gives the same GB,
''' so paths, Init and the last Error are shared.
''' </summary>
Public Class GBGlobal
    Friend Shared ReadOnly Instance As New GGBasic

    Public ReadOnly Property GB() As GGBasic
        Get
            Return Instance
        End Get
    End Property
End Class
