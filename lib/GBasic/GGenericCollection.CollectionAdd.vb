Partial Public Class GGenericCollection(Of T)
    ''' <summary>Adds Item at the end, under Key when one is given (Before and After: VB Collection form, unused).</summary>
    Public Sub Add(ByVal Item As T, ByVal Key As String, ByVal Before As Object, ByVal After As Object)
        If Key Is Nothing Then mItems.Add(Item) Else Add(Item, Key)
    End Sub
End Class
