''' <summary>The area a transaction entered or left, and whether it was the first entry (of the day).</summary>
Public Class GArea
    Public Name As String
    Public Entry As Boolean
    Public EExit As Boolean
    Public FirstDayEntry As Boolean
    Public FirstEntry As Boolean

    Friend Shared Function FromJson(ByVal o As Object) As GArea
        If o Is Nothing Then Return Nothing
        Dim d As Dictionary(Of String, Object) = CType(o, Dictionary(Of String, Object))
        Return New GArea With {.Name = CStr(GGlobal.Item(d, "name")), .Entry = CBool(GGlobal.Item(d, "entry")), .EExit = CBool(GGlobal.Item(d, "exit")),
                               .FirstDayEntry = CBool(GGlobal.Item(d, "firstDayEntry")), .FirstEntry = CBool(GGlobal.Item(d, "firstEntry"))}
    End Function
End Class
