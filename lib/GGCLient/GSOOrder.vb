''' <summary>
''' A sales order.
''' </summary>
Public Class GSOOrder
End Class
