Imports GBasic
Imports GReportClient.GDeclaration

''' <summary>Rows the examples lack (manual miles, lines without tax, unknown clients), added for one case and removed after it.</summary>
Partial Public Class ReportTests
    ''' <summary>
    ''' Every row inserted and deleted in this file goes through this database path.
    ''' </summary>
    Private Function MainDb() As String
        Return IO.Path.Combine(S.GPath, "main.db")
    End Function

    <Fact>
    Public Sub ManualMilesAreAddedUpAndGroupByValidityTime()
        ' Both manual rows have TransactionCode 0 and no ticket, and their 50 and 30 miles fall
        ' inside January.
        ReportSetup.Run(MainDb, "INSERT INTO MileHisto VALUES('C1', 'K1', 0, NULL, NULL, '2024-01-20 00:00:00', 'Bonus', 50), ('C1', 'K1', 0, NULL, NULL, '2024-01-21 00:00:00', 'Bonus', 30)")
        ' Finally removes the inserted rows even when an assertion fails, so other tests see only
        ' the example rows.
        Try
            Dim mile As GReportClient.GReportMileHisto = Nothing
            ' Make must succeed with both time and client code grouping. Only the last instance,
            ' grouped by client code, is edited.
            For Each m As EJounalMilesGrpCriteria In {EJounalMilesGrpCriteria.EJGCTime, EJounalMilesGrpCriteria.EJGCClientCode}
                mile = New GReportClient.GReportMileHisto
                Assert.True(mile.Make(C1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Jan1, Jan31, Nothing, m, m, m, 1, False, True, New GUI.GStatusBar))
            Next
            mile.Edit(Dest, 0, 0, 0, 1, False, True, NoTitle, Nothing)
            ' The two bonus rows add up to 50 + 30 = 80 in the last column, with empty ticket
            ' columns and zero amounts.
            Assert.Contains("C1 |  |  | Bonus | 1 | 0 | 0 | 0 | 0 | 1 | K1 |  |  |  |  |  |  |  |  | 80", S.Output("MileHistoSimple"))
        Finally
            ' Both inserted rows have TransactionCode 0, so this one delete removes them.
            ReportSetup.Run(MainDb, "DELETE FROM MileHisto WHERE TransactionCode=0")
        End Try
    End Sub

    <Fact>
    Public Sub OrderHistoryTakesMixedPartialProductionCriteriaAndNamesTheSecondCurrency()
        Dim g As EJounalGrpCriteria = EJounalGrpCriteria.EJGCClientCode
        Dim order As New GReportClient.GReportOrderHisto
        ' The last slot holds both an exclusion and an inclusion of "True". Make must still
        ' succeed and still list O1.
        Assert.True(order.Make(C1, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, L("!True", "True"), Jan1, Jan31, Nothing, g, g, g, 1, False, True, New GUI.GStatusBar))
        order.Edit(CShort(Dest), g, g, g, 1, False, True, NoTitle, Nothing)
        Assert.Contains("C1 | O1 | 0 | DAY01 | PG1 | Day pass | 3 |", S.Output("OrderHistoSimple"))
        ' The second currency's label is also carried by the FCodeAlphaEuro formula.
        Assert.Contains("formula FCodeAlphaEuro = ' CHF'", S.Output("OrderHistoSimple"))
    End Sub

    <Fact>
    Public Sub ListRowsTakeNothingFromThePreviousRow()
        ' O2's second line has NULL ticket, price, amount and tax, and P3 names client K9 and type
        ' XX, which the example rows do not define.
        ReportSetup.Run(MainDb, "INSERT INTO CurrentOrder(CompanyCode, Code, Client_Code, OrderDate, InternalStatus, InsertDate, SendToHome) VALUES('C1', 'O2', 'K2', '2024-01-06 00:00:00', 0, '2024-01-06 00:00:00', 0);" &
            "INSERT INTO SOCurrentOrder(CompanyCode, Order_Code, Client_Code, InternalRef, TicketCode, TicketUsage, TicketLabel, Quantity, TicketPrice, Amount, TaxRate) VALUES('C1', 'O2', 'K2', 1, 'DAY', 1, 'Day pass', 1, 40, 40, 7.7), ('C1', 'O2', 'K2', 2, NULL, NULL, NULL, 1, NULL, NULL, NULL);" &
            "INSERT INTO CurrentPaymentOrder(CompanyCode, Code, Client_Code, PaymentDate, PaymentTypeCode, CurrencyCode, Amount) VALUES('C1', 'P3', 'K9', '2024-01-09 00:00:00', 'XX', 'USD', 10)")
        Try
            Dim o As New GReportClient.GReportOrderList
            Assert.True(o.MakeDetail("CurrentOrder", New GBString("O2")))
            o.Edit("1", "", "Client's", New GBString("O2"), Dest)
            Assert.Contains("C1 | 2 | O2 |  |  | 1 |  |  |  |", S.Output("OrderDetail"))
            Assert.Contains("formula FRHInternalStatus = 'Client''s'", S.Output("OrderDetail"))
            Dim p As New GReportClient.GReportPaymentOrderList
            Assert.True(p.Make("SELECT Code AS PCode, Client_Code AS CCode, PaymentTypeCode AS PTCode, CurrencyCode AS CUCode, PaymentDate, Amount, ExternalRef FROM CurrentPaymentOrder"))
            p.Edit("0", "", "Client's", Nothing, Dest)
            ' An unknown client and payment type leave the name and type columns empty rather than
            ' filled from another row.
            Assert.Contains("C1 | P3 | 2024-01-09 00:00:00 | K9 |  |  |", S.Output("PaymentOrderList"))
        Finally
            ' Detail lines are deleted before their order, then the payment.
            ReportSetup.Run(MainDb, "DELETE FROM SOCurrentOrder WHERE Order_Code='O2'; DELETE FROM CurrentOrder WHERE Code='O2'; DELETE FROM CurrentPaymentOrder WHERE Code='P3'")
        End Try
    End Sub
End Class
