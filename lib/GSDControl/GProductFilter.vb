''' <summary>
''' Selects a product: a ticket and its usage.
''' </summary>
Public Class GProductFilter
End Class
