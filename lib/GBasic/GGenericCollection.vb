''' <summary>
''' A 1-based list.
''' </summary>
Public Class GGenericCollection(Of T)
End Class
