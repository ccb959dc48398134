''' <summary>
''' An item of an info list.
''' </summary>
Public Class GInfoListItem
End Class
