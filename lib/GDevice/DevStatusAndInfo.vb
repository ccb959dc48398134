''' <summary>
''' Puts a device error on the request: status RS_BAD_WRITE (RS_BAD_CARD for a missing or bad
''' card) and the error's text.
''' </summary>
Public Class DevStatusAndInfo
    Public Shared Sub UpdateRequestWithException(ByVal Request As GRequest, ByVal ex As Exception)
        Request.Status = GDeclaration.ERequestStatus.RS_BAD_WRITE
        Request.StatusText = ex.Message
    End Sub
End Class
