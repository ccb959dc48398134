''' <summary>
''' The id of a data carrier (chip type and serial number).
''' </summary>
Public Class DataCarrierIdView
End Class
