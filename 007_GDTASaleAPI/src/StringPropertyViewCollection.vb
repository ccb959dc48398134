''' <summary>A list of properties that finds one by its key.</summary>
Public Class StringPropertyViewCollection
    Inherits List(Of StringPropertyView)

    ''' <summary>The first property with this key, or Nothing.</summary>
    Public Function FindItem(ByVal Key As String) As StringPropertyView
        Return Find(Function(p) p.Key = Key)
    End Function
End Class
