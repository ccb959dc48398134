Partial Public Class GBString
    ''' <summary>
    ''' The value as a SQL LIKE pattern: the user's wildcards * and ? become % and _.
    ''' </summary>
    Public Function TranslateLikeCriteria(ByVal Quoted As Boolean) As String
        Dim s As String = Value.Replace("*", "%").Replace("?", "_")
        If Quoted Then s = "'" & s.Replace("'", "''") & "'"
        Return s
    End Function

    ''' <summary>The value made fit for a quoted report formula.</summary>
    Public Function VBtoCR() As String
        Return Value.Replace("'", "''")
    End Function

    ''' <summary>The value as a field of a ";"-separated file: separators and line ends become blanks.</summary>
    Public Function ToStringFile() As String
        Return Value.Replace(";", " ").Replace(vbCr, " ").Replace(vbLf, " ")
    End Function

    ''' <summary>Takes the value of another GBString (a code held by the program rather than read from a row).</summary>
    Public Sub SQLToVB(ByVal Column As GBString)
        Value = Column.Value
    End Sub
End Class
