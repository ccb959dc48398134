''' <summary>
''' A list of permissions.
''' </summary>
Public Class GPermissionCollection
End Class
