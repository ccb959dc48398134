''' <summary>
''' Ride filters as a VB collection: 1-based Item by index or key.
''' </summary>
Public Class GCollectionGRideFilter
    Inherits GBasic.GGenericCollection(Of GRideFilter)
End Class
