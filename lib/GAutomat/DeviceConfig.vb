''' <summary>The automaton's devices: card printer and its serial port, stacks, key detector and KD gate port.</summary>
Public Class DeviceConfig
    ''' <summary>
    ''' ChangeDeviceConfig writes it under [Printer] Type by its name, and the sale side looks that
    ''' name up under [Devices] to find a driver.
    ''' </summary>
    Public ReadOnly PrinterType As GDeclaration.EAutPrinterType
    Public ReadOnly SerialPort As Integer
    Public ReadOnly RotatePrint As Boolean
    Public ReadOnly Stack1 As MediaType
    Public ReadOnly Stack2 As MediaType
    Public ReadOnly KDModel As EvoKDModel
    ''' <summary>
    ''' GAutConfig reads a non-zero port as an external antenna, but only when KDModel is
    ''' KeyDetectorEvoMAX.
    ''' </summary>
    Public ReadOnly KDGateExt As Integer

    ''' <summary>
    ''' Set once here. ChangeDeviceConfig writes every field into INI\GAutomat.ini.
    ''' </summary>
    Public Sub New(ByVal PrinterType As GDeclaration.EAutPrinterType, ByVal SerialPort As Integer, ByVal RotatePrint As Boolean, ByVal Stack1 As MediaType, ByVal Stack2 As MediaType, ByVal KDModel As EvoKDModel, ByVal KDGateExt As Integer)
        Me.PrinterType = PrinterType
        Me.SerialPort = SerialPort
        Me.RotatePrint = RotatePrint
        Me.Stack1 = Stack1
        Me.Stack2 = Stack2
        Me.KDModel = KDModel
        Me.KDGateExt = KDGateExt
    End Sub
End Class
