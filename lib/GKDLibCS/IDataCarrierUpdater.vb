''' <summary>
''' A device that writes a card's layers.
''' </summary>
Public Interface IDataCarrierUpdater
    Sub UpdateDataCarrier(ByVal DataCarrier As RFDataCarrier)
End Interface
