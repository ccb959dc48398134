''' <summary>
''' Holder of the accounting library for its callers (GAGlobal.GA). It makes the one GGAccount that
''' the module's GAI names, so the error context and the connecting user read through GAI are
''' this instance's.
''' </summary>
Public Class GAGlobal
    Public ReadOnly Property GA() As GGAccount
        Get
            If GAI Is Nothing Then GAI = New GGAccount
            Return GAI
        End Get
    End Property
End Class
