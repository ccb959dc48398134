''' <summary>
''' The permissions found on a data carrier, and the status of the look-up.
''' </summary>
Public Class PermissionResponseView
    Public Permissions As GPermissionCollection
    Public RequestStatus As ValidationView
End Class
