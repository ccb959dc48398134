''' <summary>A days, points or time counter of a permission: what was bought and what is used.</summary>
Public Class GCounter
    Public Purchased As Integer
    Public Used As Integer

    Friend Shared Function FromJson(ByVal o As Object) As GCounter
        If o Is Nothing Then Return Nothing
        Dim d As Dictionary(Of String, Object) = CType(o, Dictionary(Of String, Object))
        Return New GCounter With {.Purchased = CInt(GGlobal.Item(d, "purchased")), .Used = CInt(GGlobal.Item(d, "used"))}
    End Function
End Class
