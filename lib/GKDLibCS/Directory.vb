''' <summary>
''' The directory of a card: its descriptor.
''' </summary>
Public Class Directory
    Public Descriptor As RFDataCarrierDescriptor
End Class
