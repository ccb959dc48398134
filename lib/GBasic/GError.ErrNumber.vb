Partial Public Class GError
    ''' <summary>The error's number, as the HS2 client (GHandShake.GResponseView.GBError) names it.</summary>
    Public ReadOnly Property ErrNumber As Integer
        Get
            Return Number
        End Get
    End Property
End Class
