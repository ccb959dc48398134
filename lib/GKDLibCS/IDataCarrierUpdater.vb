''' <summary>
''' Writes layers to a data carrier (the card encoder).
''' </summary>
Public Interface IDataCarrierUpdater
End Interface
