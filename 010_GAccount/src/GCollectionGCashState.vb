''' <summary>
''' A list of accounting till sessions.
''' </summary>
Public Class GCollectionGCashState
    Inherits System.Collections.ObjectModel.Collection(Of GCashState)
End Class
