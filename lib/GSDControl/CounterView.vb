''' <summary>
''' A counter of the access-control system.
''' </summary>
Public Class CounterView
End Class
