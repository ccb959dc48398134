''' <summary>
''' The block contracts of the main data base (table BlockContract).
''' </summary>
Public Class GGDCBlock
    Public MDB As GBasic.GMDB
    Public Connection As Mono.Data.Sqlite.SqliteConnection

    ''' <summary>
    ''' Creates and fills a new GContract from the BlockContract row of CompanyCode and Code; when
    ''' no row matches, Contract is left as the caller passed it.
    ''' </summary>
    Public Function FindContract(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByRef Contract As GContract) As Boolean
        Using Cmd As Mono.Data.Sqlite.SqliteCommand = Connection.CreateCommand()
            Cmd.CommandText = "SELECT * FROM BlockContract WHERE CompanyCode=@c AND Code=@k"
            Cmd.Parameters.AddWithValue("@c", CompanyCode.Value)
            Cmd.Parameters.AddWithValue("@k", Code.Value)
            Using R As Mono.Data.Sqlite.SqliteDataReader = Cmd.ExecuteReader()
                If Not R.Read() Then Return False
                Contract = New GContract
                ' Each public field of GContract is read from the column of the same name, so the
                ' table needs one per field; a NULL column leaves that field's initial value.
                For Each F As System.Reflection.FieldInfo In GetType(GContract).GetFields()
                    Dim V As Object = R(F.Name)
                    If Not IsDBNull(V) Then F.GetValue(Contract).Value = V
                Next
            End Using
        End Using
        Return True
    End Function
End Class
