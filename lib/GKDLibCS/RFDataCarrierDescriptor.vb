''' <summary>
''' The chip id, serial number and flags of an RF data carrier.
''' </summary>
Public Class RFDataCarrierDescriptor
End Class
