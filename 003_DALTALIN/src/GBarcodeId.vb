''' <summary>
''' Value type pairing two strings, PermissionId and SerialNumber, copied whole on assignment.
''' </summary>
Public Structure GBarcodeId
    Public PermissionId As String
    Public SerialNumber As String
End Structure
