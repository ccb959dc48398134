''' <summary>
''' Result of CreateBarcodePermissions: a status and the barcode data for the printer.
''' </summary>
Public Class CreateBarcodePermissionsView
End Class
