''' <summary>The member of GGenericCollection that the catalogue importer (004) uses: Add in the collection's long form.</summary>
Partial Public Class GGenericCollection(Of T)
    ''' <summary>Adds Item under Key, or under its position when Key is Nothing (Before, After unused: added last).</summary>
    Public Sub Add(ByVal Item As T, ByVal Key As String, ByVal Before As Object, ByVal After As Object)
        Add(Item, If(Key, "#" & (mItems.Count + 1)))
    End Sub
End Class
