''' <summary>
''' A list of permissions.
''' </summary>
Public Class GPermissionCollection
    Inherits List(Of PermissionView)
End Class
