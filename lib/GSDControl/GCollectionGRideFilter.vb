''' <summary>
''' A list of ride filters.
''' </summary>
Public Class GCollectionGRideFilter
End Class
