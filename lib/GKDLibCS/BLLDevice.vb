''' <summary>
''' Stand-in for the card encoder (a device, not rebuilt): UpdateDataCarrier "writes" a card by
''' dropping its layers marked for deletion and keeping a copy of the layers written, by card.
''' </summary>
Public Class BLLDevice
    Implements IDataCarrierUpdater

    Public ReadOnly Written As New Dictionary(Of String, Layer())

    Public Sub UpdateDataCarrier(ByVal DataCarrier As RFDataCarrier) Implements IDataCarrierUpdater.UpdateDataCarrier
        DataCarrier.Layers = Array.FindAll(DataCarrier.Layers, Function(l) Not l.IsMarkedForDeletion)
        Written(DataCarrier.Descriptor.ToString) = DataCarrier.Layers
    End Sub
End Class
