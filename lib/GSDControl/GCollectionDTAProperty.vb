''' <summary>
''' A list of access-control product properties.
''' </summary>
Public Class GCollectionDTAProperty
End Class
