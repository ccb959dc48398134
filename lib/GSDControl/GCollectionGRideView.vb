''' <summary>
''' Rides as a VB collection: 1-based Item by index or key.
''' </summary>
Public Class GCollectionGRideView
    Inherits GBasic.GGenericCollection(Of GRideView)
End Class
