''' <summary>A named place of a transaction: its gate or its checkpoint.</summary>
Public Class GLocation
    Public Name As String

    Friend Shared Function FromJson(ByVal o As Object) As GLocation
        If o Is Nothing Then Return Nothing
        Return New GLocation With {.Name = CStr(o)}
    End Function
End Class
