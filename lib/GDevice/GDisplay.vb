''' <summary>
''' A customer display of the device settings: its driver's parameter (e.g. "COM1,9600": the port
''' before the comma).
''' </summary>
Public Class GDisplay
    Public Param As String = ""
End Class
