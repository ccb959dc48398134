''' <summary>
''' A data carrier known by its chip type and serial number, written "ChipType-SerialNumber".
''' </summary>
Public Class DataCarrierIdView
    Inherits Identification

    Public ChipType As Integer
    Public SerialNumber As String = ""

    Public Sub New(ByVal ChipType As Integer, ByVal SerialNumber As String)
        Me.ChipType = ChipType
        Me.SerialNumber = SerialNumber
    End Sub

    ''' <summary>From "ChipType-SerialNumber"; a text without a dash is a serial number alone.</summary>
    Public Sub New(ByVal Id As String)
        Dim i As Integer = Id.IndexOf("-"c)
        If i < 0 Then
            SerialNumber = Id
        Else
            ChipType = CInt(Id.Substring(0, i))
            SerialNumber = Id.Substring(i + 1)
        End If
    End Sub

    Public Sub New(ByVal Descriptor As GKDLibCS.RFDataCarrierDescriptor)
        Me.New(Descriptor.ChipId, Descriptor.SerialNumber.ToString)
    End Sub

    ''' <summary>The Luhn check digit of the serial number.</summary>
    Public ReadOnly Property LuhnNumber As Short
        Get
            Dim sum As Integer = 0
            Dim twice As Boolean = True
            For i As Integer = SerialNumber.Length - 1 To 0 Step -1
                If Not Char.IsDigit(SerialNumber(i)) Then Continue For
                Dim d As Integer = AscW(SerialNumber(i)) - 48
                If twice Then d *= 2 : If d > 9 Then d -= 9
                sum += d
                twice = Not twice
            Next
            Return CShort((10 - sum Mod 10) Mod 10)
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return ChipType & "-" & SerialNumber
    End Function
End Class
