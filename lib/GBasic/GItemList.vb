''' <summary>
''' A list of items.
''' </summary>
Public Class GItemList
End Class
