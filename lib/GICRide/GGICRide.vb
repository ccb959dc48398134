Imports Mono.Data.Sqlite

''' <summary>
''' Billing of contract customers' rides: the company's PPU data base (a SQLite file created from
''' GICRide.sql on first use) holds the permissions sold on their cards.
''' </summary>
Public Class GGICRide
    Private Shared Connection As SqliteConnection

    ''' <summary>Opens the company's PPU data base; every GGICRide then reads it.</summary>
    Public Function Init(ByVal CompanyCode As GBasic.GBString) As Boolean
        Dim FileName As String = (New GBasic.GBGlobal().GB.GPath & "\Db\" & CompanyCode.Value & "\GICRide.mdb").Replace("\", "/")
        Try
            Dim IsNew As Boolean = Not IO.File.Exists(FileName)
            If IsNew Then IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(IO.Path.GetFullPath(FileName)))
            Dim Con As New SqliteConnection("Data Source=" & FileName)
            Con.Open()
            If IsNew Then
                Using Cmd As New SqliteCommand(IO.File.ReadAllText(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(GGICRide).Assembly.Location), "GICRide.sql")), Con)
                    Cmd.ExecuteNonQuery()
                End Using
            End If
            Connection = Con
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' One ride filter per permission sold to the contract customer (PPU data base), carrying the
    ''' sale's ticket, usage, price group and voucher.
    ''' </summary>
    Public Function InitializeFilters(ByVal CompanyCode As GBasic.GBString, ByVal ContractCustomerCode As GBasic.GBString, ByVal ContractFollowup As GContractFollowup) As GSDControl.GCollectionGRideFilter
        Dim Filters As New GSDControl.GCollectionGRideFilter
        Using Cmd As SqliteCommand = Connection.CreateCommand()
            Cmd.CommandText = "SELECT * FROM PPUSale WHERE CompanyCode=@c AND ContractCustomer_Code=@k ORDER BY CardSerialNumber, PermissionId"
            Cmd.Parameters.AddWithValue("@c", CompanyCode.Value)
            Cmd.Parameters.AddWithValue("@k", ContractCustomerCode.Value)
            Using R As SqliteDataReader = Cmd.ExecuteReader()
                While R.Read()
                    Dim F As New GSDControl.GRideFilter
                    F.CardSerialNumber = CStr(R("CardSerialNumber"))
                    F.PermissionId = CStr(R("PermissionId"))
                    F.TicketCompanyCode = CStr(R("TicketCompanyCode"))
                    F.TicketCode = CStr(R("TicketCode"))
                    F.Usage = Convert.ToInt32(R("Usage"))
                    F.PriceGroupCompanyCode = CStr(R("PriceGroupCompanyCode"))
                    F.PriceGroupCode = CStr(R("PriceGroupCode"))
                    F.Voucher = If(IsDBNull(R("Voucher")), "", CStr(R("Voucher")))
                    Filters.Add(F, F.CardSerialNumber & "-" & F.PermissionId, Nothing, Nothing)
                End While
            End Using
        End Using
        Return Filters
    End Function
End Class
