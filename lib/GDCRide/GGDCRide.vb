''' <summary>
''' The ride contracts of the main data base (tables RideContract and RideContractPriceGroup): how
''' a contract customer's rides are billed.
''' </summary>
Public Class GGDCRide
    Public Connection As Mono.Data.Sqlite.SqliteConnection

    Public Function FindContract(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByRef Contract As GContract) As Boolean
        ' Contract is created up front, so a caller passing Nothing gets an empty contract back
        ' even when the look-up fails.
        If Contract Is Nothing Then Contract = New GContract
        Using Cmd As Mono.Data.Sqlite.SqliteCommand = Connection.CreateCommand()
            Cmd.CommandText = "SELECT InvoiceMode FROM RideContract WHERE CompanyCode=@c AND Code=@k"
            Cmd.Parameters.AddWithValue("@c", CompanyCode.Value)
            Cmd.Parameters.AddWithValue("@k", Code.Value)
            Dim Mode As Object = Cmd.ExecuteScalar()
            ' ExecuteScalar gives Nothing when no RideContract row matches, and then none of
            ' Contract's fields are touched.
            If Mode Is Nothing Then Return False
            Contract.CompanyCode.Value = CompanyCode.Value
            Contract.Code.Value = Code.Value
            Contract.InvoiceMode = Convert.ToInt32(Mode)
            ' The @c and @k parameters stay on the command, so the second query reuses them
            ' unchanged.
            Cmd.CommandText = "SELECT SalePG_CompanyCode, SalePG_Code, ValPG_CompanyCode, ValPG_Code FROM RideContractPriceGroup WHERE Contract_CompanyCode=@c AND Contract_Code=@k"
            ' Cleared so that a reused Contract keeps no price groups from an earlier look-up.
            Contract.PriceGroups.Clear()
            Using R As Mono.Data.Sqlite.SqliteDataReader = Cmd.ExecuteReader()
                While R.Read()
                    ' Stored as sale company, sale code, valorisation company, valorisation code;
                    ' a NULL valorisation becomes Nothing, which ValorisationPriceGroup reads as
                    ' no valorisation.
                    Contract.PriceGroups.Add(New String() {CStr(R(0)), CStr(R(1)), If(IsDBNull(R(2)), Nothing, CStr(R(2))), If(IsDBNull(R(3)), Nothing, CStr(R(3)))})
                End While
            End Using
        End Using
        Return True
    End Function
End Class
