''' <summary>
''' The answer of an access-control call: Value is True when it succeeded, Message says why not.
''' </summary>
Public Class ValidationView
    Public Value As Boolean
    Public Message As String

    Public Sub New(ByVal Value As Boolean, Optional ByVal Message As String = "")
        Me.Value = Value
        Me.Message = Message
    End Sub
End Class
