''' <summary>
''' Price groups as a VB collection: 1-based Item by index or key.
''' </summary>
Public Class GCollectionGPriceGroup
    Inherits GBasic.GGenericCollection(Of GPriceGroup)
End Class
