''' <summary>
''' The answer of EncodeKeycard: whether the card was written, and whether its thermal print
''' must be erased.
''' </summary>
Public Class EncodeKeycardResponseView
    Public Ok As Boolean
    Public ThermalErase As Boolean

    Public Sub New(ByVal Ok As Boolean, Optional ByVal ThermalErase As Boolean = False)
        Me.Ok = Ok
        Me.ThermalErase = ThermalErase
    End Sub
End Class
