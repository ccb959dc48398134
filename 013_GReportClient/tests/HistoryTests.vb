Imports GBasic
Imports GReportClient.GDeclaration

''' <summary>The history, list and mailing reports on the example's rows (example/demo.sql).</summary>
Partial Public Class ReportTests
    ''' <summary>
    ''' Every date argument in these tests comes from these values. Feb29 as an end date stretches
    ''' the range past January, so February rows are included unless another filter removes them.
    ''' </summary>
    Private ReadOnly Jan1 As New GBDate(#1/1/2024#), Jan31 As New GBDate(#1/31/2024#), Feb29 As New GBDate(#2/29/2024#)
    Private ReadOnly Dest As GUI.GReportViewer.DestinationEnum = GUI.GReportViewer.DestinationEnum.crptToFile
    ''' <summary>
    ''' C1 is the company code passed first to every Make. NoTitle passes an empty title to Edit.
    ''' </summary>
    Private ReadOnly C1 As New GBString("C1"), NoTitle As New GBString("")

    ''' <summary>A criteria list; a value starting with ! is an exclusion.</summary>
    Private Shared Function L(ByVal ParamArray Values() As String) As GCollectionGCriteria
        Dim c As New GCollectionGCriteria
        For Each v As String In Values
            Dim cr As New GCriteria
            ' Egality is True for an inclusion and False for an exclusion: "!K1" gives False with
            ' value "K1", and "K2" gives True with value "K2".
            cr.Egality.Value = Not v.StartsWith("!")
            ' TrimStart strips every leading "!". Calling L with no values returns an empty
            ' collection, not Nothing.
            cr.Value.Value = v.TrimStart("!"c)
            c.Add(cr)
        Next
        Return c
    End Function

    ''' <summary>
    ''' Groups by client code on all three levels with one level. Codes fills the client criteria
    ''' slot, and Calendar goes to both Make and Edit, so both see the same period filter.
    ''' </summary>
    Private Function PaymentHisto(ByVal Codes As GCollectionGCriteria, ByVal DateEnd As GBDate, ByVal Calendar As GBString) As String
        Dim r As New GReportClient.GReportPaymentHisto
        Dim g As EPaymentHistoGrpCriteria = EPaymentHistoGrpCriteria.EPHGCClientCode
        ' Make is asserted True so that a failed build stops the test before Edit runs.
        Assert.True(r.Make(C1, Nothing, Codes, Nothing, Nothing, Nothing, Nothing, Jan1, DateEnd, Calendar, g, g, g, 1, False, True, New GUI.GStatusBar))
        r.Edit(Dest, g, g, g, 1, False, True, NoTitle, Calendar)
        Return S.Output("PaymentHisto")
    End Function

    <Fact>
    Public Sub PaymentHistoryGroupsByClientInMainAndSecondCurrency()
        ' Passing Nothing for both codes and calendar applies no client or calendar filter over
        ' January.
        Dim o As String = PaymentHisto(Nothing, Jan31, Nothing)
        ' 40 EUR (rate 1) is 80 CHF (rate 0.5); the USD payment keeps its own amount and format.
        Assert.Contains("CA | Cash | 2 | 1 | 40 | 80 | 0.5 |  | 50 | 0.00 | USD | K2", o)
        ' The CB row's 80 is doubled to 160 in the second currency, with a rate column of 0.
        Assert.Contains("CB | Card | 1 | 1 | 80 | 160 | 0 |", o)
        ' The second currency's label reaches the report as a formula value.
        Assert.Contains("formula FCodeAlphaSecond = ' CHF'", o)
    End Sub

    <Fact>
    Public Sub ExcludedClientsAndCalendarPeriodsLimitTheRows()
        ' The end date reaches into February, and the "!K1" exclusion must remove every K1 row
        ' while K2 remains.
        Dim o As String = PaymentHisto(L("!K1"), Feb29, Nothing)
        Assert.DoesNotContain("| K1 |", o)
        Assert.Contains("| K2 |", o)
        ' The February payment lies in no period of calendar CAL, so it is left out.
        o = PaymentHisto(Nothing, Feb29, New GBString("CAL"))
        Assert.Contains("CB | Card | 1 | 1 | 80 | 160 | 0 |", o)
        ' With a calendar, each row carries its period's bounds and label, here January of CAL.
        Assert.Contains("| 2024-01-01 00:00:00 | 2024-01-31 23:59:59 | January", o)
        ' The February payment's 20 must not appear anywhere.
        Assert.DoesNotContain("| 20 |", o)
    End Sub

    <Fact>
    Public Sub PaymentOrderHistoryJoinsCurrentAndEncashedOrders()
        Dim r As New GReportClient.GReportPaymentOrderHisto
        Dim g As EPaymentHistoGrpCriteria = EPaymentHistoGrpCriteria.EPHGCPaymentType
        ' Takes one more criteria slot than the payment history, and the calendar is Nothing, so
        ' no period filter applies.
        Assert.True(r.Make(C1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Jan1, Jan31, Nothing, g, g, g, 1, False, True, New GUI.GStatusBar))
        r.Edit(Dest, g, g, g, 1, False, True, NoTitle, Nothing)
        Dim o As String = S.Output("PaymentOrderHisto")
        ' Both P2 (status 0) and P1 (status 4) appear, each under its own payment type.
        Assert.Matches("C1 \| P2 \| 0 \| .*CB \| Card", o)
        Assert.Matches("C1 \| P1 \| 4 \| .*CA \| Cash", o)
    End Sub

    <Fact>
    Public Sub PaymentOrderHistoryGroupsByTheClientNotTheOrder()
        Dim r As New GReportClient.GReportPaymentOrderHisto
        ' Level two uses the combined code, name and surname grouping while levels one and three
        ' stay on client code. The level count is 2.
        Dim g As EPaymentHistoGrpCriteria = EPaymentHistoGrpCriteria.EPHGCClientCode, g2 As EPaymentHistoGrpCriteria = EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
        Assert.True(r.Make(C1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Jan1, Jan31, Nothing, g, g2, g, 2, False, True, New GUI.GStatusBar))
        r.Edit(Dest, g, g2, g, 2, False, True, NoTitle, Nothing)
        ' The second level shows "K2 Roe Bob" taken from the client, not from any order field.
        Assert.Contains("| USD | K2 |  | K2 Roe Bob |", S.Output("PaymentOrderHisto"))
    End Sub

    <Fact>
    Public Sub SaleOrderAndMileHistoriesFillTheirWorkTables()
        Dim g As EJounalGrpCriteria = EJounalGrpCriteria.EJGCClientCode
        Dim sale As New GReportClient.GReportSaleHisto
        ' All fifteen criteria slots are Nothing, so only the company and the January range limit
        ' the sales.
        Assert.True(sale.Make(C1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Jan1, Jan31, Nothing, g, g, g, 1, False, True, New GUI.GStatusBar))
        sale.Edit(Dest, g, g, g, 1, False, True, NoTitle, Nothing)
        Dim o As String = S.Output("SaleHistoSimple")
        Assert.Contains("title Sale history by client code", o)
        ' K1 bought 2 at 40, giving 80, which is 160 in the second currency.
        Assert.Contains("C1 | DAY01 | PG1 | Day pass | 2 | 40 | 80 | 80 | 160 | 1 | K1", o)
        ' K2's sale has no badge or card details: a plain sale, listed when no badge or card list is given.
        Assert.Contains("C1 | DAY01 | PG1 | Day pass | 1 | 40 | 80 | 40 | 80 | 1 | K2", o)
        Dim order As New GReportClient.GReportOrderHisto
        Assert.True(order.Make(C1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Jan1, Jan31, Nothing, g, g, g, 1, False, True, New GUI.GStatusBar))
        ' The order history's Edit gets the destination converted with CShort.
        order.Edit(CShort(Dest), g, g, g, 1, False, True, NoTitle, Nothing)
        ' O1 has 3 at 40, giving 120, or 240 in the second currency.
        Assert.Contains("C1 | O1 | 0 | DAY01 | PG1 | Day pass | 3 | 40 | 80 | 120 | 240 | 1 | K1", S.Output("OrderHistoSimple"))
        ' The mile history takes its own grouping enum, not EJounalGrpCriteria.
        Dim m As EJounalMilesGrpCriteria = EJounalMilesGrpCriteria.EJGCClientCode
        Dim mile As New GReportClient.GReportMileHisto
        Assert.True(mile.Make(C1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Jan1, Jan31, Nothing, m, m, m, 1, False, True, New GUI.GStatusBar))
        mile.Edit(Dest, m, m, m, 1, False, True, NoTitle, Nothing)
        Assert.Matches("C1 \| DAY01 \| PG1 \| Day pass \| 2 .*\| 120", S.Output("MileHistoSimple"))
    End Sub

    <Fact>
    Public Sub OrderAndPaymentOrderListsWithDetail()
        Dim o As New GReportClient.GReportOrderList
        ' Make runs the given SQL as is, so the query must supply the OCode, CCode and SCDM
        ' aliases and a Label column.
        Assert.True(o.Make("SELECT O.*, O.Code AS OCode, O.Client_Code AS CCode, O.SaleCashDeskModel AS SCDM, '' AS Label FROM CurrentOrder O", False))
        ' "0" produces the list output and "1" the detail output for the code passed.
        o.Edit("0", "", "Order", Nothing, Dest)
        Assert.Contains("C1 | O1 | 2024-01-05 00:00:00 | K1 | Doe Ann", S.Output("OrderList"))
        Assert.True(o.MakeDetail("CurrentOrder", New GBString("O1")))
        o.Edit("1", "", "Order", New GBString("O1"), Dest)
        Assert.Contains("C1 | 1 | O1 | DAY1 | Day pass | 3 | 40 | 120 | 7.7", S.Output("OrderDetail"))
        Dim p As New GReportClient.GReportPaymentOrderList
        Assert.True(p.Make("SELECT Code AS PCode, Client_Code AS CCode, PaymentTypeCode AS PTCode, CurrencyCode AS CUCode, PaymentDate, Amount, ExternalRef FROM CurrentPaymentOrder"))
        Assert.True(p.MakeDetail("CurrentPaymentOrder", New GBString("P2")))
        p.Edit("1", "", "Payment", New GBString("P2"), Dest)
        ' The detail shows the type and currency names beside their codes, and the 40 EUR as 50
        ' USD.
        Assert.Contains("C1 | P2 | 2024-01-08 00:00:00 | K2 | Roe Bob | Card (CB) | Euro (EUR) | 40 | Dollar (USD) | 50", S.Output("PaymentOrderDetail"))
    End Sub

    <Fact>
    Public Sub MailingListTakesColumnNamesFromMessages()
        Dim c As New GGCLient.GClient, m As New GReportClient.GMailingClient
        ' The mailing table must exist before any client is copied into it.
        Assert.True(S.GRC.CreateMailingClientTable(True))
        Assert.True((New GGCLient.GGCGlobal).GGC.FindClient(C1, New GBString("K1"), c))
        ' AddNew runs only after a successful copy, and it writes the row that the CSV read below
        ' checks.
        Assert.True(S.GRC.CopyClientToMailingClient(c, m) AndAlso m.AddNew(True))
        Dim csv() As String = IO.File.ReadAllLines(IO.Path.Combine(S.GPath, "workdb", "MailingClient.csv"))
        ' The header carries readable labels such as "Birth date", not column names.
        Assert.StartsWith("Name;Surname;Birth date;", csv(0))
        Assert.StartsWith("Doe;Ann;", csv(1))
        Assert.Contains(";Ville;France;", csv(1))
    End Sub
End Class
