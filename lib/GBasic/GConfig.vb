Imports System.IO
Imports System.Text

''' <summary>
''' Reads and writes one ini file: [Section] lines, then Key=Value lines. Sections and keys are
''' found without regard to case; lines starting with ";" are comments. The file is read again
''' on each call, so changes made by others are seen.
''' </summary>
Partial Public Class GConfig
    Private mFileName As String = ""

    Public Sub Init(ByVal FileName As String)
        mFileName = GGBasic.ExistingPath(FileName)
    End Sub

    Public ReadOnly Property FileName() As String
        Get
            Return mFileName
        End Get
    End Property

    Private Function ReadLines() As List(Of String)
        If mFileName <> "" AndAlso File.Exists(mFileName) Then
            Return New List(Of String)(File.ReadAllLines(mFileName, Encoding.Default))
        End If
        Return New List(Of String)
    End Function

    Private Shared Function SectionOf(ByVal Line As String) As String
        Dim t As String = Line.Trim()
        If t.StartsWith("[") AndAlso t.EndsWith("]") Then Return t.Substring(1, t.Length - 2).Trim()
        Return Nothing
    End Function

    ''' <summary>
    ''' Finds the line of Key in Section: its index, or -1 with SectionEnd set to the index after
    ''' the section's last line (-1 when the section is missing).
    ''' </summary>
    Private Shared Function FindKey(ByVal Lines As List(Of String), ByVal Section As String, ByVal Key As String, ByRef SectionEnd As Integer) As Integer
        Dim inSection As Boolean = False
        SectionEnd = -1
        For i As Integer = 0 To Lines.Count - 1
            Dim s As String = SectionOf(Lines(i))
            If s IsNot Nothing Then
                If inSection Then Return -1
                inSection = String.Equals(s, Section, StringComparison.OrdinalIgnoreCase)
                If inSection Then SectionEnd = i + 1
            ElseIf inSection Then
                Dim t As String = Lines(i).Trim()
                If t <> "" AndAlso Not t.StartsWith(";") Then
                    SectionEnd = i + 1
                    Dim eq As Integer = t.IndexOf("="c)
                    If eq > 0 AndAlso String.Equals(t.Substring(0, eq).Trim(), Key, StringComparison.OrdinalIgnoreCase) Then Return i
                End If
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Sets Value to the key's text, or to DefaultValue when the key is missing. Returns True
    ''' only when the key is found. With WriteIfMissing, a missing key is written with DefaultValue.
    ''' </summary>
    Public Function ReadString(ByVal Section As String, ByVal Key As String, ByVal DefaultValue As String, ByRef Value As String, Optional ByVal WriteIfMissing As Boolean = False) As Boolean
        Dim lines As List(Of String) = ReadLines()
        Dim sectionEnd As Integer
        Dim i As Integer = FindKey(lines, Section, Key, sectionEnd)
        If i < 0 Then
            Value = DefaultValue
            If WriteIfMissing Then WriteString(Section, Key, DefaultValue)
            Return False
        End If
        Dim t As String = lines(i).Trim()
        Value = t.Substring(t.IndexOf("="c) + 1).Trim()
        Return True
    End Function

    ''' <summary>Writes Key=Value into Section, adding the key, the section or the file as needed.</summary>
    Public Function WriteString(ByVal Section As String, ByVal Key As String, ByVal Value As String) As Boolean
        Try
            Dim lines As List(Of String) = ReadLines()
            Dim sectionEnd As Integer
            Dim i As Integer = FindKey(lines, Section, Key, sectionEnd)
            Dim line As String = Key & "=" & Value
            If i >= 0 Then
                lines(i) = line
            ElseIf sectionEnd >= 0 Then
                lines.Insert(sectionEnd, line)
            Else
                lines.Add("[" & Section & "]")
                lines.Add(line)
            End If
            File.WriteAllLines(mFileName, lines.ToArray(), Encoding.Default)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
End Class
