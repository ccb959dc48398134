''' <summary>
''' A text file written line by line.
''' </summary>
Public Class GLogFile
    Private FileName As String = ""

    Public Sub Init(ByVal Path As String)
        FileName = Path.Replace("\", "/")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(FileName)))
    End Sub

    ''' <summary>Empties the file.</summary>
    Public Sub Reset()
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(FileName)))
        IO.File.WriteAllText(FileName, "")
    End Sub

    ''' <summary>Adds Text, with the time before it when WithDate, and a line end when NewLine.</summary>
    Public Sub Log(ByVal Text As String, ByVal WithDate As Boolean, ByVal NewLine As Boolean)
        If WithDate Then Text = Now.ToString("yyyy-MM-dd HH:mm:ss") & " " & Text
        If NewLine Then Text &= Environment.NewLine
        IO.File.AppendAllText(FileName, Text)
    End Sub
End Class
