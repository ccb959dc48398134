''' <summary>
''' Result of CreateBarcodePermissions: a status and the barcode data for the printer.
''' </summary>
Public Class CreateBarcodePermissionsView
    Public Status As CreateBarcodePermissionsStatusEnum
    ''' <summary>The barcode field to print (digits in Info, position and size).</summary>
    Public BarcodePrintData As GDevice.GRField
    ''' <summary>A text printed beside the barcode, when not empty.</summary>
    Public HumanReadableInformation As String = ""

    Public Sub New(ByVal status As CreateBarcodePermissionsStatusEnum, Optional ByVal barcodePrintData As GDevice.GRField = Nothing)
        Me.Status = status
        Me.BarcodePrintData = barcodePrintData
    End Sub
End Class
