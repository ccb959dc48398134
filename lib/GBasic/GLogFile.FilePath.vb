Partial Public Class GLogFile
    ''' <summary>The file's full path, e.g. to attach it to a mail.</summary>
    Public Function GetFilePath() As String
        Return IO.Path.GetFullPath(FileName)
    End Function
End Class
