''' <summary>
''' A sales order item.
''' </summary>
Public Class GSMIOrder
End Class
