''' <summary>
''' A group of tickets.
''' </summary>
Public Class GGroup
End Class
