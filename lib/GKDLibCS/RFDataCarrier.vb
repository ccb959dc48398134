''' <summary>
''' An RF card as read from the encoder: its descriptor and layers.
''' </summary>
Public Class RFDataCarrier
    Public Descriptor As RFDataCarrierDescriptor
    Public ActualReadingUnit As Integer
    Public Layers As Layer() = New Layer() {}

    Public Sub New()
    End Sub

    Public Sub New(ByVal Descriptor As RFDataCarrierDescriptor, ByVal ActualReadingUnit As Integer)
        Me.Descriptor = Descriptor
        Me.ActualReadingUnit = ActualReadingUnit
    End Sub

    Friend Sub Add(ByVal Layer As Layer)
        Dim list As New List(Of Layer)(Layers)
        list.Add(Layer)
        Layers = list.ToArray()
    End Sub

    Public Function CreateNewlayer() As RFLayer
        Dim layer As New RFLayer(Me)
        Add(layer)
        Return layer
    End Function

    ''' <summary>The layer of this application and company not marked for deletion, or Nothing.</summary>
    Public Function FindLayer(ByVal ApplicationNumber As ULong, ByVal CompanyNumber As ULong) As RFLayer
        For Each layer As Layer In Layers
            If layer.ApplicationNumber = ApplicationNumber AndAlso layer.CompanyNumber = CompanyNumber AndAlso Not layer.IsMarkedForDeletion Then Return CType(layer, RFLayer)
        Next
        Return Nothing
    End Function
End Class
