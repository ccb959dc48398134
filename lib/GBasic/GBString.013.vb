Partial Public Class GBString
    ''' <summary>
    ''' The value as a SQL LIKE pattern: the user's wildcards * and ? become % and _.
    ''' </summary>
    Public Function TranslateLikeCriteria(ByVal Quoted As Boolean) As String
        Dim s As String = Value.Replace("*", "%").Replace("?", "_")
        If Quoted Then s = "'" & s.Replace("'", "''") & "'"
        Return s
    End Function
End Class
