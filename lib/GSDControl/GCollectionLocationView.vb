''' <summary>
''' A list of access-control locations.
''' </summary>
Public Class GCollectionLocationView
End Class
