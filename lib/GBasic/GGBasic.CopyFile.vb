''' <summary>File helpers of GGBasic used by the export part (012).</summary>
Partial Public Class GGBasic
    ''' <summary>
    ''' Copies a file; with FailIfExists False an existing destination is replaced. A failure is
    ''' recorded in Error and gives False.
    ''' </summary>
    Public Function CopyFile(ByVal Source As String, ByVal Destination As String, ByVal FailIfExists As Boolean) As Boolean
        Try
            IO.File.Copy(Source, Destination, Not FailIfExists)
            Return True
        Catch ex As Exception
            [Error].InitWithStringAndLog(GBasicCS.TraceLevel.Error, ex.Message, "GGBasic", "CopyFile", Source & " -> " & Destination)
            Return False
        End Try
    End Function
End Class
