''' <summary>
''' Selects the rides to read.
''' </summary>
Public Class GRideFilter
End Class
