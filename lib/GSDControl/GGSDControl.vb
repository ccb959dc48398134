''' <summary>
''' The access-control library.
''' </summary>
Public Class GGSDControl
    Public Function Init() As Boolean
        Return True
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
