''' <summary>
''' One ride (passage) of a permission.
''' </summary>
Public Class GRideView
End Class
