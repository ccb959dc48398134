''' <summary>
''' The outcome of an access-control call: Value tells success, Message the reason.
''' </summary>
Public Class ValidationView
End Class
