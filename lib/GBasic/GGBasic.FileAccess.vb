Partial Public Class GGBasic
    ''' <summary>
    ''' True when FileName exists and no one holds it open (it can be opened alone), so it may be
    ''' written or deleted; Shared True asks only that it can be read.
    ''' </summary>
    Public Function FileIsAccessible(ByVal FileName As String, ByVal [Shared] As Boolean) As Boolean
        If Not IO.File.Exists(FileName) Then Return False
        Try
            Using IO.File.Open(FileName, IO.FileMode.Open, IO.FileAccess.Read, If([Shared], IO.FileShare.ReadWrite, IO.FileShare.None))
            End Using
            Return True
        Catch ex As IO.IOException
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The path as the file system writes it: each folder and the file matched without regard to case,
    ''' as Windows does ("\ini\" finds "INI"); Path itself when a part doesn't exist.
    ''' </summary>
    Public Shared Function ExistingPath(ByVal Path As String) As String
        Dim Parts() As String = Path.Replace("\", "/").Split("/"c)
        Dim Current As String = If(Parts(0) = "", "/", Parts(0))
        For i As Integer = 1 To Parts.Length - 1
            If Parts(i) = "" Then Continue For
            Dim [Next] As String = IO.Path.Combine(Current, Parts(i))
            If Not IO.File.Exists([Next]) AndAlso Not IO.Directory.Exists([Next]) Then
                If Not IO.Directory.Exists(Current) Then Return Path
                Dim Part As String = Parts(i)
                [Next] = IO.Directory.GetFileSystemEntries(Current).FirstOrDefault(Function(E) String.Equals(IO.Path.GetFileName(E), Part, StringComparison.OrdinalIgnoreCase))
                If [Next] Is Nothing Then Return Path
            End If
            Current = [Next]
        Next
        Return Current
    End Function
End Class
