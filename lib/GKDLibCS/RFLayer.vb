''' <summary>
''' One layer (application) written on an RF data carrier.
''' </summary>
Public Class RFLayer
End Class
