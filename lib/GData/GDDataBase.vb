Imports Mono.Data.Sqlite

''' <summary>
''' A SQLite data base file created from its schema script on first use: the main data base behind GD
''' (GData.sql) or the shift's sale data base (GSale's GSale.sql). Rows are read into objects whose public
''' fields carry the column names.
''' </summary>
Public Class GDDataBase
    Public Connection As SqliteConnection
    Public Transaction As SqliteTransaction

    ''' <summary>Opens FileName, creating it from SchemaFile (default: GData.sql beside this library) when missing.</summary>
    Public Function Open(ByVal FileName As String, Optional ByVal SchemaFile As String = Nothing) As Boolean
        Dim IsNew As Boolean = Not System.IO.File.Exists(FileName)
        If IsNew Then System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(FileName)))
        Connection = New SqliteConnection("Data Source=" & FileName)
        Connection.Open()
        If SchemaFile Is Nothing Then SchemaFile = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(GDDataBase).Assembly.Location), "GData.sql")
        If IsNew Then Execute(System.IO.File.ReadAllText(SchemaFile))
        Return True
    End Function

    Public Function Execute(ByVal Sql As String, ByVal ParamArray Values() As Object) As Boolean
        Using Cmd As SqliteCommand = Command(Sql, Values)
            Cmd.ExecuteNonQuery()
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Rows of a SELECT as dictionaries of column name to value (DBNull kept).
    ''' </summary>
    Public Function Query(ByVal Sql As String, ByVal ParamArray Values() As Object) As List(Of Dictionary(Of String, Object))
        Dim Rows As New List(Of Dictionary(Of String, Object))
        Using Cmd As SqliteCommand = Command(Sql, Values), R As SqliteDataReader = Cmd.ExecuteReader()
            While R.Read()
                Dim Row As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                For i As Integer = 0 To R.FieldCount - 1
                    Row(R.GetName(i)) = R.GetValue(i)
                Next
                Rows.Add(Row)
            End While
        End Using
        Return Rows
    End Function

    Private Function Command(ByVal Sql As String, ByVal Values() As Object) As SqliteCommand
        Dim Cmd As SqliteCommand = Connection.CreateCommand()
        Cmd.CommandText = Sql
        Cmd.Transaction = Transaction
        For i As Integer = 0 To Values.Length - 1
            Cmd.Parameters.AddWithValue("@p" & i, Values(i))
        Next
        Return Cmd
    End Function

    ''' <summary>
    ''' Copies a row into the public fields of Target that have a column: GB values through Value.
    ''' </summary>
    Public Shared Sub Fill(ByVal Row As Dictionary(Of String, Object), ByVal Target As Object)
        For Each F As System.Reflection.FieldInfo In Target.GetType().GetFields()
            If Not Row.ContainsKey(F.Name) Then Continue For
            Dim V As Object = Row(F.Name)
            Dim FieldType As Type = F.FieldType
            If FieldType.Namespace = "GBasic" Then
                Dim G As Object = F.GetValue(Target)
                If Not IsDBNull(V) Then G.Value = V
            ElseIf Not IsDBNull(V) Then
                If FieldType.IsEnum Then V = [Enum].ToObject(FieldType, Convert.ToInt32(V)) Else V = Convert.ChangeType(V, FieldType)
                F.SetValue(Target, V)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The column values of Target's public fields, for an INSERT of those columns.
    ''' </summary>
    Public Function Insert(ByVal Table As String, ByVal Target As Object) As Boolean
        Dim Names As New List(Of String), Values As New List(Of Object)
        For Each F As System.Reflection.FieldInfo In Target.GetType().GetFields()
            Dim V As Object = F.GetValue(Target)
            If F.FieldType.Namespace = "GBasic" Then V = V.Value
            If F.FieldType.IsEnum Then V = Convert.ToInt32(V)
            Names.Add(F.Name)
            Values.Add(V)
        Next
        Dim Marks As New List(Of String)
        For i As Integer = 0 To Names.Count - 1
            Marks.Add("@p" & i)
        Next
        Return Execute("INSERT INTO " & Table & " (" & String.Join(",", Names) & ") VALUES (" & String.Join(",", Marks) & ")", Values.ToArray())
    End Function
End Class
