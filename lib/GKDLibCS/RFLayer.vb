''' <summary>
''' A layer of an RF card with its data, the card it is on and its deposit flag.
''' </summary>
Public Class RFLayer
    Inherits Layer

    Public DataCarrier As RFDataCarrier
    Public Data As Byte()
    Public DataBitCount As Short
    Public VarData As Byte()
    Public VarDataBitCount As Short
    Public DataContainsExpiryDateInfo As Boolean
    Public ExpiryDate As Date
    Public Invalidated As Boolean
    Public Deposit As Boolean

    Public Sub New(ByVal DataCarrier As RFDataCarrier)
        Me.DataCarrier = DataCarrier
    End Sub

    ''' <summary>A new version of Layer on the same card: the old one is marked for deletion.</summary>
    Public Sub New(ByVal Layer As RFLayer, ByVal DataContainsExpiryDateInfo As Boolean)
        Me.New(Layer.DataCarrier)
        Layer.MarkLayerForDeletion()
        Me.DataContainsExpiryDateInfo = DataContainsExpiryDateInfo
        DataCarrier.Add(Me)
    End Sub
End Class
