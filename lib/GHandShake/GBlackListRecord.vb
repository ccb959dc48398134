''' <summary>
''' A blacklist record: blocks the permissions of its whitelist record (BlockingType permission) or
''' the whole carrier (carrier) from From to TTo, with a reason and a message shown at the gate.
''' </summary>
Public Class GBlackListRecord
    Public Action As GGlobal.EACHS2Action
    Public Expire As New GBDate
    Public From As New GBDate
    Public TTo As New GBDate
    Public BlockingReason As GGlobal.EACHS2BlockingReason
    Public BlockingType As GGlobal.EACHS2BlockingType
    Public DisplayMessage As String
    Public WhitelistRecord As GWhiteListRecord

    Friend Function ToJson() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {{"action", Action.ToString()}, {"expire", GGlobal.DateToJson(Expire)}, {"from", GGlobal.DateToJson(From)},
                                                       {"to", GGlobal.DateToJson(TTo)}, {"reason", BlockingReason.ToString()}, {"type", BlockingType.ToString()},
                                                       {"message", DisplayMessage}, {"whitelist", WhitelistRecord.ToJson()}}
    End Function
End Class
