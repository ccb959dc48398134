''' <summary>
''' An RF data carrier (key card) as read by the card encoder: its descriptor and layers.
''' </summary>
Public Class RFDataCarrier
End Class
