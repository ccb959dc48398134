Partial Public Class GGSDControl
    ''' <summary>Initialises the access control the host made the current one.</summary>
    Public Function Init() As Boolean
        Return GAccessControl.CurrentAccessControl Is Nothing OrElse GAccessControl.CurrentAccessControl.Init()
    End Function

    ''' <summary>
    ''' The permission's printed serial number: card serial number and permission id, "" when
    ''' either is missing.
    ''' </summary>
    Public Function MakePSNR(ByVal PermissionId As String, ByVal CardSerialNumber As String) As String
        If String.IsNullOrEmpty(PermissionId) OrElse String.IsNullOrEmpty(CardSerialNumber) Then Return ""
        Return CardSerialNumber & "-" & PermissionId
    End Function
End Class
