''' <summary>A ticket-system property of a permission: a type with an id, or a validity window (From, TTo).</summary>
Public Class GTSProperty
    Public TType As String
    Public Id As String
    Public From As New GBDate
    Public TTo As New GBDate

    Friend Function ToJson() As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {{"type", TType}, {"id", Id}, {"from", GGlobal.DateToJson(From)}, {"to", GGlobal.DateToJson(TTo)}}
    End Function

    Friend Shared Function FromJson(ByVal d As Dictionary(Of String, Object)) As GTSProperty
        Dim p As New GTSProperty With {.TType = CStr(GGlobal.Item(d, "type")), .Id = CStr(GGlobal.Item(d, "id"))}
        GGlobal.DateFromJson(GGlobal.Item(d, "from"), p.From)
        GGlobal.DateFromJson(GGlobal.Item(d, "to"), p.TTo)
        Return p
    End Function
End Class
