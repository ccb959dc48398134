''' <summary>
''' A price group.
''' </summary>
Public Class GPriceGroup
End Class
