''' <summary>
''' SQL expressions that differ between data base types (casts and formats).
''' </summary>
Public Class GSQLConverter
    Public Function GCStr(ByVal BaseType As GDeclaration.EDBDriverType, ByVal Expr As String) As String
        If BaseType = GDeclaration.EDBDriverType.EDDTAccess Then Return "CStr(" & Expr & ")"
        Return "CAST(" & Expr & " AS TEXT)"
    End Function

    Public Function GCDbl(ByVal BaseType As GDeclaration.EDBDriverType, ByVal Expr As String) As String
        If BaseType = GDeclaration.EDBDriverType.EDDTAccess Then Return "CDbl(" & Expr & ")"
        Return "CAST(" & Expr & " AS REAL)"
    End Function

    ''' <summary>Expr rounded to the decimals of Format (such as "0.00").</summary>
    Public Function GFormatDouble(ByVal BaseType As GDeclaration.EDBDriverType, ByVal Expr As String, ByVal Format As String) As String
        Dim f As String = Format.Trim("'"c)
        Dim p As Integer = f.IndexOf("."c)
        Dim d As Integer = If(p < 0, 0, f.Length - p - 1)
        If BaseType = GDeclaration.EDBDriverType.EDDTAccess Then Return "Format(" & Expr & ",'" & f & "')"
        Return "ROUND(" & Expr & "," & d & ")"
    End Function

    ''' <summary>Expr as text in the date format Format (dd, MM, yyyy).</summary>
    Public Function GFormatDate(ByVal BaseType As GDeclaration.EDBDriverType, ByVal Expr As String, ByVal Format As String) As String
        If BaseType = GDeclaration.EDBDriverType.EDDTAccess Then Return "Format(" & Expr & ",'" & Format & "')"
        Dim f As String = Format.Replace("yyyy", "%Y").Replace("MM", "%m").Replace("dd", "%d").Replace("HH", "%H").Replace("mm", "%M")
        Return "strftime('" & f & "'," & Expr & ")"
    End Function
End Class
