''' <summary>
''' Holder of the one invoicing library instance that every caller shares.
''' </summary>
Public Class GIGlobal
    Private Shared ReadOnly Invoicing As New GGInvoicing

    Public ReadOnly Property GI() As GGInvoicing
        Get
            Return Invoicing
        End Get
    End Property
End Class
