''' <summary>
''' The access-control provider of the program (DTA or ticket control). The host sets the one in
''' use as CurrentAccessControl; the rest of the program calls it there.
''' </summary>
Public MustInherit Class GAccessControl
    Public Shared Property CurrentAccessControl As GAccessControl

    Public MustOverride Function CreateBarcodePermissions(ByVal request As GDevice.GRequest) As GSDControl.CreateBarcodePermissionsView
End Class
