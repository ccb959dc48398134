''' <summary>
''' A permission id of the program.
''' </summary>
Public Class G7PermissionIdView
End Class
