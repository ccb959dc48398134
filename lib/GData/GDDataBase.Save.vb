''' <summary>The rows the catalogue importer (004) writes: a row of an object's public fields that the table has.</summary>
Partial Class GDDataBase
    Friend Function Columns(ByVal Table As String) As HashSet(Of String)
        Dim Names As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        For Each Row In Query("PRAGMA table_info(" & Table & ")")
            Names.Add(CStr(Row("name")))
        Next
        Return Names
    End Function

    ''' <summary>
    ''' Inserts Target (IsNew) or updates the row whose Keys columns hold Target's values, writing the
    ''' public fields that are columns of Table. False when the write fails or updates no row.
    ''' </summary>
    Friend Function Save(ByVal Table As String, ByVal Target As Object, ByVal IsNew As Boolean, ByVal ParamArray Keys() As String) As Boolean
        Dim Cols As HashSet(Of String) = Columns(Table)
        Dim Names As New List(Of String), Values As New List(Of Object)
        For Each F As System.Reflection.FieldInfo In Target.GetType().GetFields()
            If Not Cols.Contains(F.Name) Then Continue For
            Dim V As Object = F.GetValue(Target)
            If F.FieldType.Namespace = "GBasic" Then V = V.Value
            If F.FieldType.IsEnum Then V = Convert.ToInt32(V)
            Names.Add(F.Name)
            Values.Add(V)
        Next
        Dim Sql As String
        If IsNew Then
            Sql = "INSERT INTO " & Table & " (" & String.Join(",", Names) & ") VALUES (" & String.Join(",", Names.Select(Function(n, i) "@p" & i)) & ")"
        Else
            Sql = "UPDATE " & Table & " SET " & String.Join(",", Names.Select(Function(n, i) n & "=@p" & i)) & " WHERE " & String.Join(" AND ", Keys.Select(Function(k) k & "=@p" & Names.IndexOf(k)))
        End If
        Try
            Using Cmd As Mono.Data.Sqlite.SqliteCommand = Command(Sql, Values.ToArray())
                Return Cmd.ExecuteNonQuery() > 0
            End Using
        Catch ex As Exception
            Call (New GDGlobal).GD.Error.InitWithString(ex.Message, GBasic.GDeclaration.EErrorLevel.elCritical, "GDDataBase", "Save", Table, "", 0, "")
            Return False
        End Try
    End Function
End Class
