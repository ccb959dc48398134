''' <summary>
''' The commission contracts of the main data base (tables CommContract, ContractPriceGroup).
''' </summary>
Public Class GGDCComm
    Public MDB As GBasic.GMDB
    Public Connection As Mono.Data.Sqlite.SqliteConnection

    ''' <summary>
    ''' Creates a new GContract from the CommContract row of CompanyCode and Code; with no matching
    ''' row it returns False and leaves Contract unchanged.
    ''' </summary>
    Public Function FindContract(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByRef Contract As GContract) As Boolean
        Using Cmd As Mono.Data.Sqlite.SqliteCommand = Connection.CreateCommand()
            Cmd.CommandText = "SELECT * FROM CommContract WHERE CompanyCode=@c AND Code=@k"
            Cmd.Parameters.AddWithValue("@c", CompanyCode.Value)
            Cmd.Parameters.AddWithValue("@k", Code.Value)
            Using R As Mono.Data.Sqlite.SqliteDataReader = Cmd.ExecuteReader()
                If Not R.Read() Then Return False
                Contract = New GContract
                ' The field names of GContract double as column names, so adding a field needs a
                ' CommContract column of that name; NULL columns keep the field's initial value.
                For Each F As System.Reflection.FieldInfo In GetType(GContract).GetFields()
                    Dim V As Object = R(F.Name)
                    If Not IsDBNull(V) Then F.GetValue(Contract).Value = V
                Next
            End Using
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Hands the query straight to MDB, which must be set before this is called.
    ''' </summary>
    Public Function ExecuteQueryWithResult(ByVal Query As String, ByRef Result As GBasic.GMDBResultSet, ByRef Nbr As Integer) As Boolean
        Return MDB.ExecuteQueryWithResult(Query, Result, Nbr)
    End Function
End Class
