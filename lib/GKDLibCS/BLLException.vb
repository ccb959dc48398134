''' <summary>
''' An error of the card encoder.
''' </summary>
Public Class BLLException
    Inherits Exception

    Public BllError As BLLError

    Public Sub New(ByVal BllError As BLLError)
        MyBase.New(BllError.ToString)
        Me.BllError = BllError
    End Sub
End Class
