''' <summary>
''' Holder of the one sale library instance that every caller shares.
''' </summary>
Public Class GSLGlobal
    Friend Shared ReadOnly Sale As New GGSale

    Public ReadOnly Property GSL() As GGSale
        Get
            Return Sale
        End Get
    End Property
End Class
