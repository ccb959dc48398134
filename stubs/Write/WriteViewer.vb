' Stand-in for the external editor Write.exe that frmFileExp starts (Shell "Write.exe <file>") for
' long files: a window showing the text of the file it is given. It also prints the file's
' name and length on its output. The script stubs/Write/Write.exe starts it: put stubs/Write on PATH.
Imports System.Windows.Forms

Module WriteViewer
    Sub Main(ByVal Args() As String)
        Dim File As String = String.Join(" ", Args).Trim(""""c)
        Dim Text As String = IO.File.ReadAllText(File)
        Console.WriteLine("Write.exe: " & File & " (" & Text.Length & " characters)")
        Dim Form As New Form With {.Text = File, .Width = 800, .Height = 600}
        Form.Controls.Add(New TextBox With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .Dock = DockStyle.Fill, .Text = Text, .WordWrap = False})
        Application.Run(Form)
    End Sub
End Module
