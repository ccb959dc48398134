''' <summary>
''' A printer of the device settings: its driver's parameter (e.g. "?PDF," names the print
''' queue) and the offset in millimetres added to every field's position.
''' </summary>
Public Class GPrinter
    Public Param As String = ""
    Public dx As Integer
    Public dy As Integer
End Class
