''' <summary>
''' An info list.
''' </summary>
Public Class GInfoList
End Class
