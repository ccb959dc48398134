''' <summary>
''' An access-control product.
''' </summary>
Public Class GProductView
End Class
