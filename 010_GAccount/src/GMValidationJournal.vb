''' <summary>
''' Builds validation-journal rows (grand total, cumulated grand total and one row per tax rate) for
''' a day, a month or a whole season, then deletes or stores those rows with a signature. The three
''' public Create methods only work out a date range and pass it to the private builder through the
''' shared GGlobal.MValidationJournal instance. The builder calls two SQL summaries over
''' SaleOperation joined to CashState. Callers then hand the resulting list to
''' AddNewValidationJournalRows, which stamps, signs and inserts each row in turn.
''' </summary>
Friend Class GMValidationJournal
    Public Function CreateDayValidationJournalRows(ByVal User As GData.GCashier, ByVal Day As Date, ByRef Rows As List(Of GValidationJournal)) As Boolean
        ' Start and end are both the same calendar day. The time part is dropped so that the end
        ' filter later widens it to the whole day.
        Return GGlobal.MValidationJournal.CreateValidationJournalRows(User, Day.Date, Day.Date, GDeclaration.EValidationJournalType.Day, Rows)
    End Function
    Public Function CreateMonthValidationJournalRows(ByVal User As GData.GCashier, ByVal DayInMonth As Date, ByRef Rows As List(Of GValidationJournal)) As Boolean
        ' The range runs from the first to the last day of the month that contains DayInMonth,
        ' taken from GBDate's StartOfMonth and EndOfMonth.
        Return GGlobal.MValidationJournal.CreateValidationJournalRows(User, New GBasic.GBDate(DayInMonth).StartOfMonth.Value.Date, New GBasic.GBDate(DayInMonth).EndOfMonth.Value.Date, GDeclaration.EValidationJournalType.Month, Rows)
    End Function
    Public Function CreateSeasonValidationJournalRows(ByVal User As GData.GCashier, ByRef Rows As List(Of GValidationJournal)) As Boolean
        Dim Period As GBasic.GBTimePeriod

        ' The season is the span of accounting dates recorded for the cashier's company, not a
        ' fixed calendar period.
        Period = GetSeasonPeriod(User.CompanyCode)
        Return GGlobal.MValidationJournal.CreateValidationJournalRows(User, Period.StartDate.Value.Date, Period.EndDate.Value.Date, GDeclaration.EValidationJournalType.Season, Rows)
    End Function
    Private Function GetSeasonPeriod(ByVal CompanyCode As GBasic.GBString) As GBasic.GBTimePeriod
        Dim SQL As String
        Dim RSet As GBasic.GMDBResultSet = Nothing
        Dim NbrRows As Integer

        Try
            SQL = "SELECT Min(CS.AccountingDate) as StartDate, Max(CS.AccountingDate) as EndDate"
            SQL = SQL & " FROM CashState as CS"
            SQL = SQL & " WHERE CS.CompanyCode" & CompanyCode.VBtoSQLEgal
            ' Falls back to the configured StartDate and EndDate when the query fails, returns
            ' other than one row, or gives a NULL minimum. A NULL minimum is what an aggregate
            ' returns when the company has no CashState rows.
            If Not (GGlobal.MDB.ExecuteQueryWithResult(SQL, RSet, NbrRows) AndAlso NbrRows = 1 AndAlso Not IsDBNull(RSet.rdoColumns("StartDate").Value)) Then
                Return New GBasic.GBTimePeriod(UpgradeSupport.GDataGDGlobal_definst.GD.GDConfig.StartDate, UpgradeSupport.GDataGDGlobal_definst.GD.GDConfig.EndDate)
            End If
            Return New GBasic.GBTimePeriod(New GBasic.GBDate(CDate(RSet.rdoColumns("StartDate").Value)), New GBasic.GBDate(CDate(RSet.rdoColumns("EndDate").Value)))
        Finally
            ' Runs on both return paths, so the result set is closed even when the fallback period
            ' is returned.
            If Not (RSet Is Nothing) Then RSet.Close()
        End Try
    End Function
    Private Function CreateValidationJournalRows(ByVal User As GData.GCashier, ByVal StartDate As Date, ByVal EndDate As Date, ByVal ValidationType As GDeclaration.EValidationJournalType, ByRef Rows As List(Of GValidationJournal)) As Boolean
        Dim GrandTotalRow As GValidationJournal
        Dim CumuledTotalRow As GValidationJournal
        Dim TaxValues As Dictionary(Of Double, Double)
        Dim TaxValueRow As GValidationJournal
        Dim Base As GValidationJournal
        Dim Res As Boolean = True

        ' Base holds the fields shared by every row. Each output row is a Clone of it, so these
        ' values are set once.
        Base = New GValidationJournal
        With Base
            .CompanyCode.Value = User.CompanyCode.Value
            .UserCode.Value = User.Code.Value
            .ValidationType = ValidationType
            .StartDate.Value = StartDate.Date
            .EndDate.Value = EndDate.Date
        End With

        GrandTotalRow = Base.Clone
        GrandTotalRow.Label.Value = "Grand Total"
        GrandTotalRow.RowType = GDeclaration.EValidationJournalRowType.GrantTotal

        CumuledTotalRow = Base.Clone
        CumuledTotalRow.Label.Value = "Cumulated Grand Total"
        CumuledTotalRow.RowType = GDeclaration.EValidationJournalRowType.CumulatedGrandTotal

        ' The cumulated total passes Nothing as the start date, so it sums every sale up to the
        ' end of EndDate, regardless of the journal's start. If that sum is NULL, the cloned
        ' Amount is left as it was.
        Res = CalculateGrandTotal(User.CompanyCode, Nothing, EndDate, CumuledTotalRow.Amount)

        TaxValues = Nothing
        If Res Then Res = CalculateValidationJournalTaxRows(User.CompanyCode, StartDate, EndDate, TaxValues)
        ' Either query failing yields Rows = Nothing and False. No partial list is ever returned.
        If Not Res Then
            Rows = Nothing
            Return False
        End If
        Rows = New List(Of GValidationJournal)
        Rows.Add(GrandTotalRow)
        Rows.Add(CumuledTotalRow)

        ' The grand total is built as the sum of the tax rows. Example: rates 5.5 and 20 with sums
        ' 100 and 50 add 150 to GrandTotalRow.Amount and append "Tax Rate 5.5%" and "Tax Rate
        ' 20%". The rows come after the two total rows, in dictionary order.
        For Each TaxRate As Double In TaxValues.Keys
            Dim Amount As Double = TaxValues.Item(TaxRate)

            TaxValueRow = Base.Clone
            TaxValueRow.Label.Value = String.Format("Tax Rate {0}%", TaxRate)
            TaxValueRow.Amount.Value = Amount
            TaxValueRow.RowType = GDeclaration.EValidationJournalRowType.TotalByTax
            GrandTotalRow.Amount.Value += Amount
            Rows.Add(TaxValueRow)
        Next

        Return True
    End Function
    Private Function CalculateValidationJournalTaxRows(ByVal CompanyCode As GBasic.GBString, ByVal StartDate As Date?, ByVal EndDate As Date?, ByRef TaxValues As Dictionary(Of Double, Double)) As Boolean
        Dim SQL As String
        Dim RSet As GBasic.GMDBResultSet = Nothing
        Dim GBDate As GBasic.GBDate

        ' Sums Amount+Difference per tax rate over sales whose cash state belongs to the company
        ' and falls in the optional date range.
        SQL = "SELECT Sum(S.Amount+S.Difference) AS SAmount, S.RateTax"
        SQL = SQL & " FROM SaleOperation AS S, CashState as CS"
        SQL = SQL & " WHERE CS.CompanyCode" & CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND CS.CompanyCode=S.CompanyCode"
        SQL = SQL & " AND CS.InternalRef=S.CashState_InternalRef"
        If StartDate.HasValue Then
            GBDate = New GBasic.GBDate(StartDate.Value.Date)
            SQL = SQL & " AND CS.AccountingDate >= " & GBDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        End If
        If EndDate.HasValue Then
            GBDate = New GBasic.GBDate(EndDate.Value.Date)
            ' Adding one day and then subtracting one second makes the upper bound the end day at
            ' 23:59:59. This keeps the end day inclusive even though AccountingDate may carry a
            ' time.
            GBDate.Value = DateAdd(DateInterval.Day, 1, GBDate.Value)
            GBDate.Value = DateAdd(DateInterval.Second, -1, GBDate.Value)
            SQL = SQL & " AND CS.AccountingDate <= " & GBDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        End If
        SQL = SQL & " GROUP BY S.RateTax"

        If Not GGlobal.MDB.ExecuteQueryWithResultNoNbr(SQL, RSet) Then
            TaxValues = Nothing
            Return False
        End If

        TaxValues = New Dictionary(Of Double, Double)
        While Not RSet.EOF
            ' Sales with a NULL RateTax are left out, so they appear neither in a tax row nor in
            ' the grand total built from these rows.
            If Not IsDBNull(RSet.rdoColumns("RateTax").Value) Then
                TaxValues.Item(CDbl(RSet.rdoColumns("RateTax").Value)) = CDbl(RSet.rdoColumns("SAmount").Value)
            End If
            RSet.MoveNext()
        End While
        RSet.Close()
        Return True

    End Function
    Private Function CalculateGrandTotal(ByVal CompanyCode As GBasic.GBString, ByVal StartDate As Date?, ByVal EndDate As Date?, ByRef GrandTotal As GBasic.GBDouble) As Boolean
        Dim SQL As String
        Dim RSet As GBasic.GMDBResultSet = Nothing
        Dim NbrRows As Integer
        Dim GBDate As GBasic.GBDate

        ' Same filter as the tax query but without grouping, so it returns a single total row. A
        ' start of Nothing means no lower bound.
        SQL = "SELECT Sum(S.Amount+S.Difference) AS SAmount"
        SQL = SQL & " FROM SaleOperation AS S, CashState as CS"
        SQL = SQL & " WHERE CS.CompanyCode" & CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND CS.CompanyCode=S.CompanyCode"
        SQL = SQL & " AND CS.InternalRef=S.CashState_InternalRef "
        If StartDate.HasValue Then
            GBDate = New GBasic.GBDate(StartDate.Value.Date)
            SQL = SQL & " AND CS.AccountingDate >= " & GBDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        End If
        If EndDate.HasValue Then
            GBDate = New GBasic.GBDate(EndDate.Value.Date)
            GBDate.Value = DateAdd(DateInterval.Day, 1, GBDate.Value)
            GBDate.Value = DateAdd(DateInterval.Second, -1, GBDate.Value)
            SQL = SQL & " AND CS.AccountingDate <= " & GBDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        End If

        ' On failure GrandTotal is left untouched and False is returned.
        If Not (GGlobal.MDB.ExecuteQueryWithResult(SQL, RSet, NbrRows) AndAlso NbrRows = 1) Then
            Return False
        End If
        If Not IsDBNull(RSet.rdoColumns("SAmount").Value) Then
            GrandTotal.Value = CDbl(RSet.rdoColumns("SAmount").Value)
        End If
        RSet.Close()
        Return True
    End Function
    Public Function DeleteValidationJournalRows(ByVal CompanyCode As GBasic.GBString, ByVal ValidationType As GDeclaration.EValidationJournalType, ByVal Period As GBasic.GBTimePeriod, ByVal GCommit As Boolean) As Boolean
        Dim Res As Boolean = True
        Dim SQL As String

        ' Only rows whose type and exact start and end values match are removed, which lets a
        ' period be regenerated by deleting and then re-adding.
        SQL = "DELETE FROM ValidationJournal"
        SQL = SQL & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
        SQL = SQL & " AND ValidationType=" & CInt(ValidationType)
        SQL = SQL & " AND StartDate=" & Period.StartDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        SQL = SQL & " AND EndDate=" & Period.EndDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        ' With GCommit False, no transaction is opened, so the statement runs inside whatever
        ' transaction the caller already holds.
        If GCommit Then Res = GGlobal.MDB.BeginTransaction
        If Res Then Res = GGlobal.MDB.ExecuteQuery(SQL)
        If GCommit Then GGlobal.MDB.EndTransaction(Res)
        Return Res
    End Function
    Public Function AddNewValidationJournalRows(ByVal Rows As IEnumerable(Of GValidationJournal), ByVal GCommit As Boolean) As Boolean
        Dim Res As Boolean
        ' With GCommit False and an empty Rows, Res keeps its default False.
        If GCommit Then Res = GGlobal.MDB.BeginTransaction
        For Each Row As GValidationJournal In Rows
            ' Stops at the first row that fails. With GCommit, EndTransaction receives False and
            ' its result becomes the return value.
            Res = AddNewValidationJournalRow(Row, GCommit)
            If Not Res Then Exit For
        Next
        If GCommit Then Res = GGlobal.MDB.EndTransaction(Res)
        Return Res
    End Function
    Private Function CreateSignature(ByVal Row As GValidationJournal) As String
        Dim Message As String
        ' Invariant culture keeps the signed text the same on any machine locale. Dates use the
        ' short "d" format and the amount uses two decimals, so only those precisions are covered.
        ' Changing the field order or formats changes every signature.
        Message = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0},{1},{2},{3},{4:d},{5:d},{6},{7:F2}", Row.CompanyCode.Value, Row.UserCode.Value, Row.CreationDate.Value, CInt(Row.ValidationType), Row.StartDate.Value, Row.EndDate.Value, CInt(Row.RowType), Row.Amount.Value)
        Return GBasic.HashSign.Sign(System.Text.Encoding.UTF8.GetBytes(Message))
    End Function
    Private Function AddNewValidationJournalRow(ByVal ValidationJournal As GValidationJournal, ByVal GCommit As Boolean) As Boolean
        Dim SQL As String
        Dim Res As Boolean = True

        ' CreationDate must be set before signing because it is part of the signed message.
        ' Changing any signed field after this point leaves the stored signature out of step with
        ' the row.
        ValidationJournal.CreationDate.Value = Now
        ValidationJournal.Signature.Value = CreateSignature(ValidationJournal)

        SQL = "INSERT INTO ValidationJournal (CompanyCode, UserCode, CreationDate, ValidationType, StartDate, EndDate, RowType, Label, Amount, Signature)"
        SQL = SQL & " VALUES (" & ValidationJournal.CompanyCode.VBtoSQL
        SQL = SQL & "," & ValidationJournal.UserCode.VBtoSQL
        SQL = SQL & "," & ValidationJournal.CreationDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        SQL = SQL & "," & CInt(ValidationJournal.ValidationType)
        SQL = SQL & "," & ValidationJournal.StartDate.DateVBtoSQL(GGlobal.MDB.BaseType)
        SQL = SQL & "," & ValidationJournal.EndDate.DateVBtoSQL(GGlobal.MDB.BaseType)
        SQL = SQL & "," & CInt(ValidationJournal.RowType)
        SQL = SQL & "," & ValidationJournal.Label.VBtoSQL
        SQL = SQL & "," & ValidationJournal.Amount.VBtoSQL
        SQL = SQL & "," & ValidationJournal.Signature.VBtoSQL
        SQL = SQL & ")"

        If GCommit Then Res = GGlobal.MDB.BeginTransaction
        If Res Then Res = GGlobal.MDB.ExecuteQuery(SQL)
        If GCommit Then GGlobal.MDB.EndTransaction(Res)
        ' The error info records the failing company and validation type for the caller to report.
        ' It is filled in only on failure.
        If Not Res Then
            GGlobal.GAI.Error.Class = "GMValidationJournal"
            GGlobal.GAI.Error.Method = "AddNewValidationJournalRow"
            GGlobal.GAI.Error.Info = ValidationJournal.CompanyCode.Value & " " & CInt(ValidationJournal.ValidationType)
        End If
        Return Res
    End Function
End Class
