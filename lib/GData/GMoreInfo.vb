''' <summary>
''' A more-info definition.
''' </summary>
Public Class GMoreInfo
End Class
