''' <summary>A whitelist record: the permissions a carrier (coding and UTID) holds, until Expire.</summary>
Public Class GWhiteListRecord
    Public Action As GGlobal.EACHS2Action
    Public Expire As New GBDate
    Public Coding As GGlobal.EACHS2Coding
    Public UTID As String
    ''' <summary>
    ''' Sent only through ToJson. Each permission carries its TS properties and any photo.
    ''' </summary>
    Private ReadOnly colPermissions As New List(Of GPermission)

    Public Sub SetCodingAndUTID(ByVal Coding As GGlobal.EACHS2Coding, ByVal UTID As String)
        Me.Coding = Coding
        Me.UTID = UTID
    End Sub

    Public Sub AddPermission(ByVal Perm As GPermission)
        colPermissions.Add(Perm)
    End Sub

    Friend Function ToJson() As Dictionary(Of String, Object)
        ' The record is converted when it is passed to GRequest.AddWhitelistRecord or to a
        ' blacklist record's ToJson. Permissions added after that conversion are not sent. A null
        ' Expire goes out as null.
        Return New Dictionary(Of String, Object) From {{"action", Action.ToString()}, {"expire", GGlobal.DateToJson(Expire)}, {"coding", Coding.ToString()},
                                                       {"utid", UTID}, {"permissions", colPermissions.Select(Function(p) p.ToJson()).ToList()}}
    End Function
End Class
