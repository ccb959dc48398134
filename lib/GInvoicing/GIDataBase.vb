Imports Mono.Data.Sqlite

''' <summary>
''' The invoicing data base, a SQLite file created from GInvoicing.sql on first use. Rows are read
''' into objects whose public fields carry the column names; a null GBDate is NULL.
''' </summary>
Friend Class GIDataBase
    ''' <summary>
    ''' Open sets this once and keeps it for the process, and every command is created on it, which
    ''' is why Execute and Query call Open first.
    ''' </summary>
    Friend Shared Connection As SqliteConnection
    ''' <summary>
    ''' Command attaches this to every new command while it is not Nothing, and
    ''' GGInvoicing.BeginTransaction and EndTransaction set and clear it.
    ''' </summary>
    Friend Shared Transaction As SqliteTransaction

    Friend Shared Function Open() As Boolean
        If Connection IsNot Nothing Then Return True
        ' The program path gets "\Db\GInvoicing.mdb" appended, and then every backslash becomes a
        ' slash, so C:\App gives C:/App/Db/GInvoicing.mdb.
        Dim FileName As String = (New GBasic.GBGlobal().GB.GPath & "\Db\GInvoicing.mdb").Replace("\", "/")
        ' Opening the connection creates a missing file, so existence is checked before that to
        ' know whether the schema script must run.
        Dim IsNew As Boolean = Not IO.File.Exists(FileName)
        If IsNew Then IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(FileName)))
        Connection = New SqliteConnection("Data Source=" & FileName)
        Connection.Open()
        ' The schema script is read from beside this library's assembly and runs only when the
        ' file was just created.
        If IsNew Then Execute(IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(GIDataBase).Assembly.Location), "GInvoicing.sql")))
        Return True
    End Function

    Friend Shared Function Execute(ByVal Sql As String, ByVal ParamArray Values() As Object) As Boolean
        Open()
        Using Cmd As SqliteCommand = Command(Sql, Values)
            Cmd.ExecuteNonQuery()
        End Using
        Return True
    End Function

    ''' <summary>Fills a new T from each row of a SELECT.</summary>
    Friend Shared Function Query(Of T As New)(ByVal Sql As String, ByVal ParamArray Values() As Object) As List(Of T)
        Open()
        Dim Items As New List(Of T)
        Using Cmd As SqliteCommand = Command(Sql, Values), R As SqliteDataReader = Cmd.ExecuteReader()
            While R.Read()
                Dim Item As New T
                For i As Integer = 0 To R.FieldCount - 1
                    ' Columns match public fields by exact name; a column with no such field, or a
                    ' NULL value, leaves the field as the constructor made it.
                    Dim F As Reflection.FieldInfo = GetType(T).GetField(R.GetName(i))
                    If F Is Nothing OrElse R.IsDBNull(i) Then Continue For
                    ' Wrapper fields keep their existing instance and get the value through a
                    ' late-bound Value, while other fields receive the value converted to their
                    ' type.
                    If F.FieldType.Namespace = "GBasic" Then
                        Dim G As Object = F.GetValue(Item)
                        G.Value = R.GetValue(i)
                    Else
                        F.SetValue(Item, Convert.ChangeType(R.GetValue(i), F.FieldType))
                    End If
                Next
                Items.Add(Item)
            End While
        End Using
        Return Items
    End Function

    ''' <summary>Inserts the public fields of Target as the columns of a row of Table.</summary>
    Friend Shared Function Insert(ByVal Table As String, ByVal Target As Object) As Boolean
        Dim Names As New List(Of String), Marks As New List(Of String), Values As New List(Of Object)
        ' Every public field becomes a column, so each field name must exist in Table.
        For Each F As Reflection.FieldInfo In Target.GetType().GetFields()
            Dim V As Object = F.GetValue(Target)
            ' A null date goes in as NULL, other wrappers give their Value, and enums give their
            ' integer.
            If TypeOf V Is GBasic.GBDate AndAlso CType(V, GBasic.GBDate).DateIsNull Then
                V = DBNull.Value
            ElseIf F.FieldType.Namespace = "GBasic" Then
                V = V.Value
            ElseIf F.FieldType.IsEnum Then
                V = Convert.ToInt32(V)
            End If
            ' Marks follow Names.Count, so the first field is @p0 and the second @p1, the same
            ' numbering Command uses.
            Marks.Add("@p" & Names.Count)
            Names.Add(F.Name)
            Values.Add(V)
        Next
        ' Only the table and field names go into the text; every value is passed as a parameter.
        Return Execute("INSERT INTO " & Table & " (" & String.Join(",", Names) & ") VALUES (" & String.Join(",", Marks) & ")", Values.ToArray())
    End Function

    Private Shared Function Command(ByVal Sql As String, ByVal Values() As Object) As SqliteCommand
        Dim Cmd As SqliteCommand = Connection.CreateCommand()
        Cmd.CommandText = Sql
        Cmd.Transaction = Transaction
        ' Parameters are named @p0, @p1 and so on by position, so the SQL must use those names in
        ' that order.
        For i As Integer = 0 To Values.Length - 1
            Cmd.Parameters.AddWithValue("@p" & i, Values(i))
        Next
        Return Cmd
    End Function
End Class
