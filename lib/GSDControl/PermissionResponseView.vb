''' <summary>
''' The permissions read for one data carrier.
''' </summary>
Public Class PermissionResponseView
End Class
