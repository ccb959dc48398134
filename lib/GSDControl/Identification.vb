''' <summary>
''' How a data carrier is known: by its chip and serial number (DataCarrierIdView) or by a
''' typed identificator (GenericIdentification).
''' </summary>
Public MustInherit Class Identification
End Class
