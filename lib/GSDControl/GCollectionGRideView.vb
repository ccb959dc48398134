''' <summary>
''' A list of rides.
''' </summary>
Public Class GCollectionGRideView
End Class
