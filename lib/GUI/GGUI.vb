''' <summary>
''' The global state of the user-interface library.
''' </summary>
Public Class GGUI
    ''' <summary>The library works in the program's folders: False when they can't be found.</summary>
    Public Function Init() As Boolean
        Return New GBasic.GBGlobal().GB.GPath IsNot Nothing
    End Function
End Class
