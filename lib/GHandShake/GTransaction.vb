''' <summary>One use (ride) of a permission at a gate, as the server recorded it.</summary>
Public Class GTransaction
    Public TransactionId As String
    Public DDate As New GBDate
    Public Area As GArea
    Public Checkpoint As GLocation
    Public Gate As GLocation
    Public CurrentValue As Integer
    Public UsedValue As Integer
    Public Releases As Integer
    Public Status As GGlobal.EACHS2TransactionStatus
    Public Validated As Boolean

    Friend Shared Function FromJson(ByVal d As Dictionary(Of String, Object)) As GTransaction
        Dim t As New GTransaction
        t.TransactionId = CStr(GGlobal.Item(d, "id"))
        GGlobal.DateFromJson(GGlobal.Item(d, "date"), t.DDate)
        ' Area, Checkpoint and Gate stay Nothing when their keys are absent.
        t.Area = GArea.FromJson(GGlobal.Item(d, "area"))
        t.Checkpoint = GLocation.FromJson(GGlobal.Item(d, "checkpoint"))
        t.Gate = GLocation.FromJson(GGlobal.Item(d, "gate"))
        ' Absent numeric or boolean keys read as 0 or False, because CInt and CBool of Nothing
        ' give those values.
        t.CurrentValue = CInt(GGlobal.Item(d, "currentValue"))
        t.UsedValue = CInt(GGlobal.Item(d, "usedValue"))
        t.Releases = CInt(GGlobal.Item(d, "releases"))
        ' Enum.Parse is case-sensitive and throws when "status" is missing or is not exactly
        ' Accepted or Rejected. Inside Send, that exception becomes error -1.
        t.Status = CType([Enum].Parse(GetType(GGlobal.EACHS2TransactionStatus), CStr(GGlobal.Item(d, "status"))), GGlobal.EACHS2TransactionStatus)
        t.Validated = CBool(GGlobal.Item(d, "validated"))
        Return t
    End Function
End Class
