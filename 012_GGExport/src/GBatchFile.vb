''' <summary>The export file that a batch writes (GGlobal.BatchFile).</summary>
Friend Class GBatchFile
    Private mWriter As IO.StreamWriter
    Public FilePath As String = ""

    ''' <summary>Creates the file (or appends to it); False, with the error set, on failure.</summary>
    Public Function Open(ByVal Path As String, ByVal Append As Boolean) As Boolean
        Try
            ' Encoding.Default is the ANSI code page on Windows; under Mono it is UTF-8, whose byte order mark
            ' would come before the first field: the same characters are written without it.
            mWriter = New IO.StreamWriter(Path, Append, If(Text.Encoding.Default.CodePage = 65001, New Text.UTF8Encoding(False), Text.Encoding.Default))
            FilePath = Path
            Return True
        Catch ex As Exception
            GGlobal.GGEXPI.Error.InitWithString(ex.Message, GBasic.GDeclaration.EErrorLevel.ERR_Fatal, "GBatchFile", "Open", Path)
            Return False
        End Try
    End Function

    Public Function WriteLine(ByVal Text As String) As Boolean
        Try
            mWriter.WriteLine(Text)
            Return True
        Catch ex As Exception
            GGlobal.GGEXPI.Error.InitWithString(ex.Message, GBasic.GDeclaration.EErrorLevel.ERR_Fatal, "GBatchFile", "WriteLine", FilePath)
            Return False
        End Try
    End Function

    Public Sub Close()
        If mWriter IsNot Nothing Then mWriter.Close()
        mWriter = Nothing
    End Sub
End Class
