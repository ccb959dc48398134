''' <summary>
''' One layer (application area) of a card.
''' </summary>
Public Class Layer
    Public LayerNumber As ULong
    Public ApplicationNumber As ULong
    Public CompanyNumber As ULong
    ''' <summary>True once MarkLayerForDeletion was called: the next write removes the layer.</summary>
    Public IsMarkedForDeletion As Boolean

    Public Sub MarkLayerForDeletion()
        IsMarkedForDeletion = True
    End Sub
End Class
