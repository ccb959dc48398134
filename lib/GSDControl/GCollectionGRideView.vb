''' <summary>
''' A list of rides.
''' </summary>
Public Class GCollectionGRideView
    Inherits List(Of GRideView)

    Public Overloads Sub Add(ByVal Item As GRideView, ByVal Key As Object, ByVal Before As Object, ByVal After As Object)
        Add(Item)
    End Sub
End Class
