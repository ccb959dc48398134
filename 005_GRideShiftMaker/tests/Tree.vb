Imports Mono.Data.Sqlite

''' <summary>
''' A copy of the repository's data tree (GPATH) with one company C1, its cash desk on this
''' computer, contract customer B1 under ride contract RC1 and two permissions sold to B1 in the
''' PPU data base; Reset puts it back before each test.
''' </summary>
Public Class Tree
    ''' <summary>
    ''' Built once per test process, on first use of Tree. Every file path in Exec and Rows is
    ''' relative to this root.
    ''' </summary>
    Public Shared ReadOnly Root As String = MakeRoot()

    Private Shared Function MakeRoot() As String
        ' Climbs from the test binaries' folder to the first ancestor holding a "data" folder.
        Dim Dir As New IO.DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not IO.Directory.Exists(IO.Path.Combine(Dir.FullName, "data"))
            Dir = Dir.Parent
        End While
        ' A new folder under the temp path with a GUID in its name, so no two runs share data.
        Dim Target As String = IO.Path.Combine(IO.Path.GetTempPath(), "005-" & Guid.NewGuid().ToString("N"))
        For Each F As String In IO.Directory.GetFiles(IO.Path.Combine(Dir.FullName, "data"), "*", IO.SearchOption.AllDirectories)
            ' Adding 5 drops the ancestor path plus the separator and "data" (5 characters) but
            ' keeps the next separator, so <root>\data\DB\GData.mdb becomes <Target>\DB\GData.mdb.
            Dim T As String = Target & F.Substring(Dir.FullName.Length + 5)
            IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(T))
            IO.File.Copy(F, T)
        Next
        ' The libraries find their data through GPATH, which is set here before Reset makes any of
        ' them read it.
        Environment.SetEnvironmentVariable("GPATH", Target)
        ' Without an ODBC source (INI\GData.ini) the main data base is the tree's DB\GData.mdb.
        IO.File.Delete(Target & "/INI/GData.ini")
        Return Target
    End Function

    ''' <summary>
    ''' Opens and closes its own connection per call. Reset hands it several statements separated by
    ''' ";" in one string.
    ''' </summary>
    Public Shared Sub Exec(ByVal File As String, ByVal Sql As String)
        Using Con As New SqliteConnection("Data Source=" & Root & "/" & File), Cmd As New SqliteCommand(Sql, Con)
            Con.Open()
            Cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Each row becomes one string, cells joined with "|". Dates use yyyy-MM-dd HH:mm:ss and other
    ''' values the invariant culture, so results don't depend on the machine's culture.
    ''' </summary>
    Public Shared Function Rows(ByVal File As String, ByVal Sql As String) As List(Of String)
        Dim Result As New List(Of String)
        Using Con As New SqliteConnection("Data Source=" & Root & "/" & File), Cmd As New SqliteCommand(Sql, Con)
            Con.Open()
            Using R As SqliteDataReader = Cmd.ExecuteReader()
                While R.Read()
                    Dim Cells As New List(Of String)
                    For i As Integer = 0 To R.FieldCount - 1
                        ' Convert.ToString of a DBNull gives "", which is why a null ride date
                        ' shows as "CARD1|P1|".
                        Cells.Add(If(TypeOf R(i) Is Date, CDate(R(i)).ToString("yyyy-MM-dd HH:mm:ss"), Convert.ToString(R(i), Globalization.CultureInfo.InvariantCulture)))
                    Next
                    Result.Add(String.Join("|", Cells))
                End While
            End Using
        End Using
        Return Result
    End Function

    Public Shared Sub Reset(ByVal InvoiceMode As Integer)
        ' The libraries' globals are initialised first (data, sale, invoicing, and PPU for company
        ' C1), so the transaction and shift cleanup below has something to act on.
        GGlobal.MyGData.GD.Init()
        GGlobal.MyGSale.GSL.Init()
        GGlobal.MyGInvoicing.GI.FindInvoice(New GBasic.GBString, New GBasic.GBString, New GInvoicing.GInvoice)
        Dim PPU As New GICRide.GGICRide
        PPU.Init(New GBasic.GBString("C1"))
        ' What a failed test left: its open transactions and its shift.
        GGlobal.MyGSale.GSL.EndTransaction(False)
        GGlobal.MyGInvoicing.GI.EndTransaction(False)
        GGlobal.MyGSale.GSL.DisconnectSCashState()
        ' Removes the shift files ("C1-*") a failed run leaves in Db/C1; the failed-run test
        ' counts exactly one.
        For Each F As String In IO.Directory.GetFiles(Root & "/Db/C1", "C1-*")
            IO.File.Delete(F)
        Next
        ' Rewrites the main data from scratch. It holds three cashiers with RideMailAlert 2, 3 and
        ' 1, and a cash desk whose LockKey is this machine's name. Price group VAL sells DAY at
        ' 25, and the ride contract carries the test's invoice mode.
        Exec("DB/GData.mdb", "DELETE FROM Config; DELETE FROM TCurrency; DELETE FROM Company; DELETE FROM ContractCustomer; DELETE FROM Cashier; DELETE FROM CashDesk;" &
            "DELETE FROM Ticket; DELETE FROM TaxPeriod; DELETE FROM PaymentType; DELETE FROM PriceGroup; DELETE FROM Price; DELETE FROM RideContract; DELETE FROM RideContractPriceGroup;" &
            "INSERT INTO Config (CompanyCode, StartDate, MainCurrency_Code, TermPayment_CompanyCode, TermPayment_Code) VALUES ('C1','2025-01-01','EUR','C1','TERM');" &
            "INSERT INTO TCurrency (Code, Label, CodeAlpha, Format, WithBlank, SymbolFirst, Rate, CurrencyType) VALUES ('EUR','Euro','EUR','0.00',1,0,1,1);" &
            "INSERT INTO Company (Code, Rights, Mail, MailServerName) VALUES ('C1','SFRideContract','shifts@example.org','127.0.0.1');" &
            "INSERT INTO ContractCustomer (CompanyCode, Code, Name, Valid, RideContract_CompanyCode, RideContract_Code) VALUES ('C1','B1','Acme',1,'C1','RC1');" &
            "INSERT INTO Cashier (CompanyCode, Code, Mail, RideMailAlert) VALUES ('C1','U1','anna@example.org',2), ('C1','U2','ben@example.org',3), ('C1','U3','chef@example.org',1);" &
            "INSERT INTO CashDesk (CompanyCode, Code, Label, LockKey) VALUES ('C1','D1','Desk','" & Environment.MachineName & "');" &
            "INSERT INTO Ticket (CompanyCode, Code, MinUnit, Usage, Label, TaxCode, Tax_CompanyCode) VALUES ('C1','DAY',1,1,'Day pass','VAT','C1');" &
            "INSERT INTO TaxPeriod (CompanyCode, Tax_Code, StartDate, EndDate, Rate) VALUES ('C1','VAT','2020-01-01','2030-12-31',10);" &
            "INSERT INTO PaymentType (CompanyCode, Code, Label, DisplayOrder) VALUES ('C1','TERM','Term',1); INSERT INTO PriceGroup (CompanyCode, Code, Label) VALUES ('C1','VAL','Contract price');" &
            "INSERT INTO Price VALUES ('C1','VAL','DAY',1,1,'EUR','2020-01-01','2030-12-31',25);" &
            "INSERT INTO RideContract VALUES ('C1','RC1'," & InvoiceMode & "); INSERT INTO RideContractPriceGroup VALUES ('C1','RC1','C1','PUB','C1','VAL');")
        ' Empties the shift, operation and invoicing tables so that each test counts only its own
        ' rows.
        Exec("DB/GSale.mdb", "DELETE FROM SCashState; DELETE FROM SOperation; DELETE FROM SSaleMoreInfo;")
        Exec("Db/GInvoicing.mdb", "DELETE FROM Invoice; DELETE FROM InvoiceRide; DELETE FROM ShiftMakerFollowUp;")
        ' Two PPU sales to B1: CARD1/P1 with voucher V1 and CARD2/P2 without one, both for ticket
        ' DAY under group PUB.
        Exec("Db/C1/GICRide.mdb", "DELETE FROM PPUSale; INSERT INTO PPUSale VALUES ('C1','B1','CARD1','P1','C1','DAY',1,'C1','PUB','V1');" &
            "INSERT INTO PPUSale VALUES ('C1','B1','CARD2','P2','C1','DAY',1,'C1','PUB','');")
        ' Set last and never Nothing, so Main keeps this access control instead of installing its
        ' own.
        GSDControl.GAccessControl.CurrentAccessControl = New Rides
    End Sub
End Class
