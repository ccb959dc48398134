Imports GRideShiftMaker

''' <summary>
''' The ride shift maker's jobs through GGRideShiftMaker as its start joins them, on the data of Tree.
''' </summary>
Public Class GGRideShiftMakerTests
    ''' <summary>
    ''' An unset date, passed as MakeShifts' start date so that each customer's follow-up date is
    ''' kept, as Main does when no start date or "-" is given.
    ''' </summary>
    Private Shared ReadOnly NoDate As New GBasic.GBDate

    ''' <summary>
    ''' Every test that builds a maker starts here. The tree is reset with the ride contract's
    ''' invoice mode before Init, so Init reads this test's settings and none left by an earlier
    ''' test.
    ''' </summary>
    Private Shared Function Started(ByVal InvoiceMode As Integer) As GGRideShiftMaker
        Tree.Reset(InvoiceMode)
        Dim Maker As New GGRideShiftMaker
        Assert.True(Maker.Init())
        Return Maker
    End Function

    ''' <summary>
    ''' Log points at the current run's file once Init has run, and the log assertions search this
    ''' whole text.
    ''' </summary>
    Private Shared Function LogText() As String
        Return IO.File.ReadAllText(GGlobal.Log.GetFilePath())
    End Function

    ''' <summary>A started maker whose run fails after the given SQL on the main data base.</summary>
    Private Shared Function FailedRun(ByVal Sql As String) As GGRideShiftMaker
        ' The SQL runs after Init and the pre-checks must still pass, so the false result comes
        ' from MakeShifts itself and not from Init or CheckIfAllIsOK.
        Dim Maker As GGRideShiftMaker = Started(1)
        Tree.Exec("DB/GData.mdb", Sql)
        Assert.True(Maker.CheckIfAllIsOK())
        Assert.False(Maker.MakeShifts(New GBasic.GBDate(#3/1/2025#), NoDate))
        Return Maker
    End Function

    <Fact>
    Public Sub InitReadsTheShiftSettingsAndOpensTheLog()
        ' Init reads the shift settings (cash-desk model RIDE, user BATCH) and opens the log under
        ' History/InvoiceRide. Backslashes are turned into slashes so the path check holds on
        ' either separator.
        Dim Maker As GGRideShiftMaker = Started(1)
        Assert.Equal("RIDE", Maker.CashDeskModel.Value)
        Assert.Equal("BATCH", Maker.User.Value)
        Assert.Contains("History/InvoiceRide/", GGlobal.Log.GetFilePath().Replace("\", "/"))
        Assert.Equal("Shift", Maker.GetMessage(GGRideShiftMaker.ELabel.EShift))
    End Sub

    <Fact>
    Public Sub PreChecksNeedTheRideContractRight()
        Dim Maker As GGRideShiftMaker = Started(1)
        Assert.True(Maker.CheckIfAllIsOK())
        ' This removes the SFRideContract right that Tree.Reset gave company C1, so the pre-check
        ' now fails and logs the ErrPPUNotAllowed text.
        Tree.Exec("DB/GData.mdb", "UPDATE Company SET Rights=''")
        Assert.False(Maker.CheckIfAllIsOK())
        Assert.Contains(Maker.GetMessage(GGRideShiftMaker.ELabel.ErrPPUNotAllowed), LogText())
    End Sub

    <Fact>
    Public Sub StartBillsTheRidesIntoAClosedShiftAndMailsTheLog()
        ' Main runs its own Init, so only the tree is reset here and no maker is built.
        Tree.Reset(1)
        ' The receiver listens on a free port (0) and saves each mail under the tree. The
        ' company's mail server port is then pointed at it so that Main's mail lands there.
        Using Smtp As New SmtpReceiver.SmtpReceiver(0, IO.Path.Combine(Tree.Root, "mail"))
            Tree.Exec("DB/GData.mdb", "UPDATE Company SET MailServerPort=" & Smtp.Port)
            ' With only the accounting date given, the start date stays unset. Main returns 0 only
            ' when the pre-checks and MakeShifts both succeed.
            Assert.Equal(0, GGlobal.Main({"2025-03-01"}))
            ' Waits up to 5000 ms for exactly the one mail Main sends.
            Assert.True(Smtp.WaitFor(1, 5000))
            Dim Mail As String = IO.File.ReadAllText(Smtp.Files(0))
            ' On success the recipients are the cashiers that Tree.Reset gave RideMailAlert 2 and
            ' 1, joined with ";".
            Assert.Contains("X-Envelope-To: anna@example.org;chef@example.org", Mail)
            Assert.Contains("log.txt", Mail)
        End Using
        ' Per ride a transaction, a sale at the valorisation group's price and its term payment.
        Assert.Equal({"1|25||0", "2|25|VAL|1", "6|25||1", "1|25||0", "2|25|VAL|2", "6|25||2", "1|0||0"},
            Tree.Rows("DB/GSale.mdb", "SELECT OperationType, Amount, PriceGroupCode, NumControlTicket FROM SOperation ORDER BY InternalRef").ToArray())
        ' InternalRef runs from 1 to 7 without a gap, one per SOperation row. That is, per ride, a
        ' transaction, a sale and a payment, then a closing zero-amount transaction.
        Assert.Equal({"1", "2", "3", "4", "5", "6", "7"}, Tree.Rows("DB/GSale.mdb", "SELECT InternalRef FROM SOperation ORDER BY InternalRef").ToArray())
        ' A single shift row, with status 5 and the accounting date from the command line.
        Assert.Equal({"5|2025-03-01 00:00:00"}, Tree.Rows("DB/GSale.mdb", "SELECT Status, AccountingDate FROM SCashState").ToArray())
        ' Closed into accounting: the shift's two sales and two payments.
        Dim Shift As String = Tree.Rows("DB/GSale.mdb", "SELECT InternalRef FROM SCashState")(0)
        ' Counted through the shift's InternalRef in the company's accounting data base: two rides
        ' give 2 sales and 2 payments.
        Assert.Equal({"2|2"}, Tree.Rows("DB/GAccountC1.mdb", "SELECT (SELECT COUNT(*) FROM SaleOperation WHERE CashState_InternalRef='" & Shift & "'), (SELECT COUNT(*) FROM PaymentOperation WHERE CashState_InternalRef='" & Shift & "')").ToArray())
        ' Each billed ride is recorded with card, permission and the date Rides makes for it: the
        ' Config start date from Tree.Reset at 10:00.
        Assert.Equal({"CARD1|P1|2025-01-01 10:00:00", "CARD2|P2|2025-01-01 10:00:00"}, Tree.Rows("Db/GInvoicing.mdb", "SELECT SerialNumber, PermissionId, RideDate FROM InvoiceRide ORDER BY SerialNumber").ToArray())
        ' The follow-up date moves to the day after the one the test runs on, whatever the
        ' accounting date is.
        Assert.Equal({Date.Today.AddDays(1).ToString("yyyy-MM-dd") & " 00:00:00"}, Tree.Rows("Db/GInvoicing.mdb", "SELECT LastShiftDate FROM ShiftMakerFollowUp").ToArray())
        ' A successful run leaves no C1-* shift file behind, unlike the failed run below.
        Assert.Empty(IO.Directory.GetFiles(IO.Path.Combine(Tree.Root, "Db/C1"), "C1-*"))
        ' 2 rides × 25 (price group VAL, ticket DAY) = 50.00.
        Assert.Contains("Total inserted amount 50.00 EUR", LogText())
    End Sub

    <Fact>
    Public Sub ACustomerWithoutValorisationGroupStopsTheRunAndTheRerunKeepsItsShift()
        ' With the contract's price-group mapping gone, customer B1 has no valorisation group.
        Dim Maker As GGRideShiftMaker = FailedRun("DELETE FROM RideContractPriceGroup")
        ' The logged message is followed directly by the customer's name.
        Assert.Contains(Maker.GetMessage(GGRideShiftMaker.ELabel.ErrNoValorizationPG) & "Acme", LogText())
        ' The failed run keeps its shift file, named from company, user, cash-desk model and desk
        ' code.
        Assert.Single(IO.Directory.GetFiles(IO.Path.Combine(Tree.Root, "Db/C1"), "C1-BATCH-RIDE-D1.mdb"))

        ' This puts back the mapping row that Tree.Reset wrote.
        Tree.Exec("DB/GData.mdb", "INSERT INTO RideContractPriceGroup VALUES ('C1','RC1','C1','PUB','C1','VAL')")
        ' A fresh maker and Init, as a new run of the program would make.
        Maker = New GGRideShiftMaker
        Assert.True(Maker.Init() AndAlso Maker.CheckIfAllIsOK())
        ' The rerun succeeds, logs EShiftAlreadyExists and still has one SCashState row, so it
        ' carries on in the kept shift instead of opening a second one.
        Assert.True(Maker.MakeShifts(New GBasic.GBDate(#3/1/2025#), NoDate))
        Assert.Contains(Maker.GetMessage(GGRideShiftMaker.ELabel.EShiftAlreadyExists), LogText())
        Assert.Single(Tree.Rows("DB/GSale.mdb", "SELECT * FROM SCashState"))
    End Sub

    <Fact>
    Public Sub AComputerWithoutCashDeskOpensNoShift()
        ' No desk has this computer's name as LockKey, so MakeShifts fails before any shift row is
        ' written.
        FailedRun("DELETE FROM CashDesk")
        Assert.Empty(Tree.Rows("DB/GSale.mdb", "SELECT * FROM SCashState"))
    End Sub

    <Fact>
    Public Sub FirstModeSkipsRidesAlreadyInvoiced()
        ' Invoice mode 0.
        Dim Maker As GGRideShiftMaker = Started(0)
        ' An invoice plus an InvoiceRide row for CARD1/P1 marks that permission's ride as already
        ' invoiced before the run.
        Tree.Exec("Db/GInvoicing.mdb", "INSERT INTO Invoice (CompanyCode, Code, ContractCustomer_CompanyCode, ContractCustomer_Code) VALUES ('IXNOREL','IXNOREL','IXNOREL','IXNOREL');" &
            "INSERT INTO InvoiceRide VALUES ('IXNOREL','IXNOREL',1,'P1',NULL,'CARD1')")
        Assert.True(Maker.CheckIfAllIsOK() AndAlso Maker.MakeShifts(New GBasic.GBDate(#3/1/2025#), NoDate))
        ' In this mode neither InvoiceRide row carries a ride date.
        Assert.Equal({"CARD1|P1|", "CARD2|P2|"}, Tree.Rows("Db/GInvoicing.mdb", "SELECT SerialNumber, PermissionId, RideDate FROM InvoiceRide ORDER BY SerialNumber").ToArray())
        ' Only ticket 2 (permission P2) is sold, so the ride of P1 is not billed again.
        Assert.Equal({"2|25|VAL|2"}, Tree.Rows("DB/GSale.mdb", "SELECT OperationType, Amount, PriceGroupCode, NumControlTicket FROM SOperation WHERE OperationType=2").ToArray())
    End Sub

    <Fact>
    Public Sub MailGoesToTheCashiersOfTheRunsOutcome()
        ' The recipients depend on the outcome: on success the cashiers with alert 2, on failure
        ' those with alert 3, each time with the cashier whose alert is 1.
        Dim Maker As GGRideShiftMaker = Started(1)
        Assert.True(Maker.CheckIfAllIsOK())
        Assert.Equal("anna@example.org;chef@example.org", Maker.InitMailParam(True).MSMail_ToList)
        Assert.Equal("ben@example.org;chef@example.org", Maker.InitMailParam(False).MSMail_ToList)
        ' Only the alert-2 cashier is left, so a failed run has no recipient. InitMailParam then
        ' returns Nothing, and Main sends no mail.
        Tree.Exec("DB/GData.mdb", "DELETE FROM Cashier WHERE RideMailAlert<>2")
        Assert.Null(Maker.InitMailParam(False))
    End Sub
End Class
