Imports System.Text.RegularExpressions

''' <summary>SQL Server's forms that SQLite reads otherwise, rewritten before a query runs.</summary>
Partial Public Class GMDB
    ''' <summary>
    ''' "(SELECT ...) UNION (SELECT ...) ORDER BY ...": SQLite takes the members of a compound
    ''' SELECT without parentheses.
    ''' </summary>
    Private Shared Function Dialect(ByVal Query As String) As String
        If Not Regex.IsMatch(Query, "^\s*\(\s*SELECT\b.*\)\s*UNION\b", RegexOptions.IgnoreCase Or RegexOptions.Singleline) Then Return Query
        Dim q As String = Regex.Replace(Query, "^\s*\(\s*SELECT\b", "SELECT", RegexOptions.IgnoreCase)
        q = Regex.Replace(q, "\)\s*(UNION(\s+ALL)?)\s*\(\s*SELECT\b", " $1 SELECT", RegexOptions.IgnoreCase)
        Return Regex.Replace(q, "\)\s*(ORDER\s+BY\b.*)?$", " $1", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
    End Function
End Class
