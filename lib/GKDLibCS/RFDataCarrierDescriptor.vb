''' <summary>
''' The identity of a card: chip type, serial number and chip flags. Written "ChipId-SerialNumber".
''' </summary>
Public Class RFDataCarrierDescriptor
    Public Enum EChipId As Byte
        PLASTIC_JCOP_11 = 1
    End Enum

    Public ChipId As Byte
    Public SerialNumber As ULong
    Public ChipFlags As Byte()
    Public IsSingleUse As Boolean

    Public Sub New(ByVal ChipId As Byte, ByVal SerialNumber As ULong)
        Me.ChipId = ChipId
        Me.SerialNumber = SerialNumber
    End Sub

    Public Overrides Function ToString() As String
        Return ChipId & "-" & SerialNumber
    End Function
End Class
