''' <summary>A carrier in an inquiry answer, walked with GetFirstPermission/GetNextPermission.</summary>
Public Class GTicket
    Public Coding As String
    Public UTID As String
    ''' <summary>
    ''' Friend rather than Private so that GInquiry.GetPermission can search every ticket's
    ''' permissions by UPId.
    ''' </summary>
    Friend ReadOnly Permissions As New List(Of GPermission)
    Private iPerm As Integer

    Friend Sub New(ByVal d As Dictionary(Of String, Object))
        Coding = CStr(GGlobal.Item(d, "coding"))
        UTID = CStr(GGlobal.Item(d, "utid"))
        For Each p As Dictionary(Of String, Object) In GGlobal.Items(d, "permissions")
            Permissions.Add(GPermission.FromJson(p))
        Next
    End Sub

    ''' <summary>
    ''' Restarts the cursor at index 0. It works like GetFirstTransaction, stopping at Nothing after
    ''' the last permission.
    ''' </summary>
    Public Function GetFirstPermission() As GPermission
        iPerm = 0
        Return GetNextPermission()
    End Function

    Public Function GetNextPermission() As GPermission
        ' Once past the end, the method keeps returning Nothing until GetFirstPermission resets
        ' iPerm.
        If iPerm >= Permissions.Count Then Return Nothing
        iPerm += 1
        Return Permissions(iPerm - 1)
    End Function
End Class
