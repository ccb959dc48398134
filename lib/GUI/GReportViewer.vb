''' <summary>
''' Where a report made by GReportDoc goes.
''' </summary>
Public Class GReportViewer
    Public Enum DestinationEnum
        crptToWindow = 0
        crptToPrinter = 1
        crptToFile = 2
    End Enum
End Class
