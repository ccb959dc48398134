''' <summary>
''' The card flags of a data carrier (thermal type, structure, info flags, manufacturer).
''' </summary>
Public Class DataCarrierInfo
End Class
