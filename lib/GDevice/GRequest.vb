''' <summary>
''' A print or encode request handed to a device: the ticket, its codes and fields.
''' </summary>
Public Class GRequest
End Class
