' Builds the data and the print settings for a payment history report. Make empties the earlier
' report rows, then sums client payment operations per payment type, company and currency, plus up
' to three chosen grouping criteria, and saves one GRPaymentHisto row per result row. While doing
' so it reads lookups that MakePaymentType and MakeCurrencies load into the class collections Ps
' and Currencies, and group labels held in Col2, Col4 and Col6. Header resets GRCI.CR and writes
' header formulas 0 to 4 and the filter lines. Edit then writes formulas from index 6 onward and
' starts the report as its last step, so Header has to be called before Edit or its Reset would
' wipe Edit's settings.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Windows.Forms
Imports GBasic
Imports GUI
Imports GData
Imports GReportClient.GDeclaration

Public Class GReportPaymentHisto


    ''' <summary>
    ''' Widths passed to GB.Tabul when Header pads its labels: TABU for each criteria filter line,
    ''' TABUD for the begin date or calendar line, and TABUF for the end date line.
    ''' </summary>
    Private Const TABU As Short = 22
    Private Const TABUF As Short = 8
    Private Const TABUD As Short = 10
    Private Const TABUC As Short = 17


    ''' <summary>
    ''' Message indexes in the EGGCDPaymentHisto domain, read through MMessage.FindMessage. Titles
    ''' come in two sets: values 0 to 10 name the first group level and start the title, while the
    ''' matching values 11 to 21 (the "2" names) are appended for the second and third levels.
    ''' </summary>
    Private Enum Label
        ELTitleDate = 0
        ELTitleClient = 1
        ELTitleName = 2
        ELTitleSurname = 3
        ELTitleNameSurname = 4
        ELTitleClientNameSurname = 5
        ELTitleClientType = 6
        ELTitleContractcustomer = 7
        ELTitleVoucher = 8
        ELTitlePaymentType = 9
        ELTitleCurrency = 10
        ELTitleDate2 = 11
        ELTitleClient2 = 12
        ELTitleName2 = 13
        ELTitleSurname2 = 14
        ELTitleNameSurname2 = 15
        ELTitleClientNameSurname2 = 16
        ELTitleClientType2 = 17
        ELTitleContractcustomer2 = 18
        ELTitleVoucher2 = 19
        ELTitlePaymentType2 = 20
        ELTitleCurrency2 = 21
        ELTitleDetail = 22
        ELTitleSimple = 23
        ELNbOperation = 24
        ELAmount = 25
        ELTotal = 26
        ELGeneral = 27
        ELAmountSecond = 28
        ELAmountCurrency = 29
        ELPayment = 30
        ELOperationDate = 31
        ELDifference = 32
        EFRFTotalTurnOver = 33
        EErrPaymentNotFound = 34
        EStbConsultingDB = 35
        EStbBuildingInfo = 36
    End Enum

    ''' <summary>
    ''' Message indexes in the EGGCDHeaderPaymentList domain, used by Header for the print-time
    ''' line, the company line, the date or calendar lines and the label of each filter line.
    ''' </summary>
    Private Enum ELabelHeader
        ELEdit = 0
        ELHClientCode = 1
        ELHName = 2
        ELHSurname = 3
        ELHType = 4
        ELHPayment = 5
        ELHContractCustomer = 6
        ELBeginDate = 7
        ELEndDate = 8
        ELCalendar = 9
        ELCopyRight = 10
        ELHCompany = 11
    End Enum

    ''' <summary>
    ''' Group label lists for levels 1, 2 and 3, filled by GGlobal.MakeColLabel in Make and searched
    ''' with FindStringValue by LabelKey to fill the even columns Col2, Col4 and Col6 of each row.
    ''' </summary>
    Private Col2 As New GCollectionGBString, Col4 As New GCollectionGBString, Col6 As New GCollectionGBString
    ''' <summary>
    ''' Payment types keyed by code, filled by MakePaymentType. Make looks up each result row's
    ''' trimmed PaymentTypeCode here to get the label and display order.
    ''' </summary>
    Private Ps As New Collection
    ''' <summary>
    ''' Currencies keyed by trimmed code, filled by MakeCurrencies. Make reads format, alpha code
    ''' and label from it for foreign-currency rows and for the currency group level.
    ''' </summary>
    Private Currencies As New Collection

    ''' <summary>
    ''' Fills the report table and returns True only when every step and every row succeeds. A
    ''' Nothing calendarcode selects payments by the inclusive range DateDeb to DateEnd; otherwise
    ''' accounting periods of that calendar are used. grp1 to grp3 are the group criteria, and NbGrp
    ''' says how many of them count. Detail adds the operation date to the grouping, and DetailGroup
    ''' decides whether the group columns of each row are filled. On the first failure Make stops;
    ''' rows already written stay in place.
    ''' </summary>
    Public Function Make(ByRef Company As GBString, ByRef Payments As GCollectionGCriteria, ByRef Codes As GCollectionGCriteria, ByRef Names As GCollectionGCriteria, ByRef Surnames As GCollectionGCriteria, ByRef Types As GCollectionGCriteria, ByRef CCs As GCollectionGCriteria, ByRef DateDeb As GBDate, ByRef DateEnd As GBDate, ByRef calendarcode As GBString, ByRef grp1 As EPaymentHistoGrpCriteria, ByRef grp2 As EPaymentHistoGrpCriteria, ByRef grp3 As EPaymentHistoGrpCriteria, ByRef NbGrp As Short, ByRef Detail As Boolean, ByRef DetailGroup As Boolean, ByVal StatusBar As GStatusBar) As Boolean

        Dim Rs As GMDBResultSet = Nothing

        Dim request As String
        Dim currency As New GCurrency
        Dim sp As GPaymentType

        Dim GRPHisto As GRPaymentHisto

        Dim ok As Boolean
        Dim modein As String = ""
        Dim Period As New GPeriod
        Dim DateT As New GBDate
        Dim LabelKey As New GBString, DecimalFormat As New GBString
        Dim PeriodFound As Boolean = True
        Dim value As Double
        Dim i As Integer


        ' The status bar shows the database-consulting message first; during the row loop it
        ' switches to the building message with a running count.
        StatusBar.State(1, GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.EStbConsultingDB) + "...")

        ' Earlier rows are deleted before the query runs. Make stops at once if the delete fails.
        ok = GGlobal.MRPaymentHisto.DeleteAllGRPaymentHisto(True)
        If Not ok Then
            Return ok
        End If

        ' With a calendar, MakeTMPPeriods gets the company, the calendar code, the column
        ' P.AccountingDate and modein. The WHERE clause later appends modein in place of the
        ' DateDeb/DateEnd range, so both must refer to the same column.
        If calendarcode IsNot Nothing Then
            ok = GGlobal.MakeTMPPeriods(Company, calendarcode, "P.AccountingDate", modein)
            If Not ok Then
                Return ok
            End If
        End If

        ' The main currency format is cut down to its decimal part here and then used in SQL to
        ' format each P.Amount before it is summed, so the sums follow the main currency's
        ' decimals.
        DecimalFormat.Value = GDataGDGlobal_definst.GD.MainCurrency.CFormat.Value
        ' Strips everything up to and including each '#', so DecimalFormat keeps only the part
        ' after the last one: "#,##0.00" becomes "0.00". A format with no '#' is kept whole. The
        ' loop ends only when InStr returns 0, so i is 0 afterwards.
        Do
            i = VB.InStr(DecimalFormat.Value, "#")
            DecimalFormat.Value = VB.Mid(DecimalFormat.Value, i + 1)
        Loop While i

        'first read: just one row per payment
        request = "SELECT P.PaymentTypeCode,P.CompanyCode,P.CurrencyCode,"
        ' CurrencyAmount is summed as stored. It is only copied to a row later when the row's
        ' currency is neither the main nor the euro currency.
        request = request & "SUM(P.CurrencyAmount) AS CurrencyAmount,"
        ' Each P.Amount goes through GFormatDouble with DecimalFormat and then GCDbl, both built
        ' for the database type in GGC.BaseType, before SUM. Difference below uses the fixed
        ' format "0.00" instead of the currency's.
        request = request & "SUM(" & GBasicGBGlobal_definst.GB.SQLConverter.GCDbl(GGCLientGGCGlobal_definst.GGC.BaseType, GBasicGBGlobal_definst.GB.SQLConverter.GFormatDouble(GGCLientGGCGlobal_definst.GGC.BaseType, "P.Amount", DecimalFormat.Value)) & ") AS Amount"
        request = request & ",SUM(" & GBasicGBGlobal_definst.GB.SQLConverter.GCDbl(GGCLientGGCGlobal_definst.GGC.BaseType, GBasicGBGlobal_definst.GB.SQLConverter.GFormatDouble(GGCLientGGCGlobal_definst.GGC.BaseType, "P.Difference", "0.00")) & ") AS Difference"
        ' NbOperation counts the payment operations merged into each grouped row and is copied to
        ' the row unchanged.
        request = request & ",COUNT(*) AS NbOperation"
        If Detail Then
            request = request & ",OperationDate"
        End If
        If calendarcode IsNot Nothing Or grp1 = EPaymentHistoGrpCriteria.EPHGCAccountingDate Or grp2 = EPaymentHistoGrpCriteria.EPHGCAccountingDate Or grp3 = EPaymentHistoGrpCriteria.EPHGCAccountingDate Then
            request = request & ",P.AccountingDate AS AccountingDate"
        End If
        ' Adds the client or payment columns that level 1 needs. Date, payment type and currency
        ' have no case here because their values come from columns that are always selected.
        ' Example: EPHGCClientCodeNameSurname appends ", C.Code, C.Name, C.Surname".
        Select Case grp1
            Case EPaymentHistoGrpCriteria.EPHGCClientCode
                request = request & ", C.Code"
            Case EPaymentHistoGrpCriteria.EPHGCClientName
                request = request & ", C.Name"
            Case EPaymentHistoGrpCriteria.EPHGCClientSurname
                request = request & ", C.Surname"
            Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
                request = request & ", C.Name, C.Surname"
            Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
                request = request & ", C.Code, C.Name, C.Surname"
            Case EPaymentHistoGrpCriteria.EPHGCClientType
                request = request & ", C.ClientType"
            Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
                request = request & ", P.ContractCustomerCode"
            Case EPaymentHistoGrpCriteria.EPHGCVoucher
                request = request & ", P.Voucher"
        End Select
        ' Levels 2 and 3 add their columns only when NbGrp reaches them. If two levels use the
        ' same criterion, the column is listed twice.
        If NbGrp >= 2 Then
            Select Case grp2
                Case EPaymentHistoGrpCriteria.EPHGCClientCode
                    request = request & ", C.Code"
                Case EPaymentHistoGrpCriteria.EPHGCClientName
                    request = request & ", C.Name"
                Case EPaymentHistoGrpCriteria.EPHGCClientSurname
                    request = request & ", C.Surname"
                Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
                    request = request & ", C.Name, C.Surname"
                Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
                    request = request & ", C.Code, C.Name, C.Surname"
                Case EPaymentHistoGrpCriteria.EPHGCClientType
                    request = request & ", C.ClientType"
                Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
                    request = request & ", P.ContractCustomerCode"
                Case EPaymentHistoGrpCriteria.EPHGCVoucher
                    request = request & ", P.Voucher"
            End Select
        End If
        If NbGrp >= 3 Then
            Select Case grp3
                Case EPaymentHistoGrpCriteria.EPHGCClientCode
                    request = request & ", C.Code"
                Case EPaymentHistoGrpCriteria.EPHGCClientName
                    request = request & ", C.Name"
                Case EPaymentHistoGrpCriteria.EPHGCClientSurname
                    request = request & ", C.Surname"
                Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
                    request = request & ", C.Name, C.Surname"
                Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
                    request = request & ", C.Code, C.Name, C.Surname"
                Case EPaymentHistoGrpCriteria.EPHGCClientType
                    request = request & ", C.ClientType"
                Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
                    request = request & ", P.ContractCustomerCode"
                Case EPaymentHistoGrpCriteria.EPHGCVoucher
                    request = request & ", P.Voucher"
            End Select
        End If
        ' Payments are joined to clients on company and client code, so a payment with no matching
        ' client row is left out of the report.
        request = request & " FROM ClientPaymentOperation AS P, Client AS C"
        request = request & " WHERE C.CompanyCode=P.ClientCompanyCode"
        request = request & " AND C.Code=P.ClientCode"

        ' Both date bounds are inclusive and are converted by DateTimeVBtoSQL for the database
        ' type in use.
        If (calendarcode Is Nothing) Then
            request = request & " AND P.AccountingDate >= " & DateDeb.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
            request = request & " AND P.AccountingDate <= " & DateEnd.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
        Else
            request = request & modein
        End If

        ' Each MakeLimit call appends the filter for one criteria collection on its column.
        ' Contract customers go through MakeCCLimit instead.
        request = request & GGlobal.MakeLimit(Codes, "C.Code")
        request = request & GGlobal.MakeLimit(Names, "C.Name")
        request = request & GGlobal.MakeLimit(Surnames, "C.Surname")
        request = request & GGlobal.MakeLimit(Types, "C.ClientType")
        request = request & GGlobal.MakeLimit(Payments, "P.PaymentTypeCode")
        request = request & GGlobal.MakeCCLimit(CCs, "P.ContractCustomerCode")

        ' Every non-aggregated column in the SELECT list must appear here. The blocks below repeat
        ' the SELECT blocks in the same order and under the same tests.
        request = request & " GROUP BY P.PaymentTypeCode, P.CompanyCode, P.CurrencyCode"
        If Detail Then
            request = request & ", P.OperationDate"
        End If
        If calendarcode IsNot Nothing Or grp1 = EPaymentHistoGrpCriteria.EPHGCAccountingDate Or grp2 = EPaymentHistoGrpCriteria.EPHGCAccountingDate Or grp3 = EPaymentHistoGrpCriteria.EPHGCAccountingDate Then
            request = request & ",P.AccountingDate"
        End If
        Select Case grp1
            Case EPaymentHistoGrpCriteria.EPHGCClientCode
                request = request & ", C.Code"
            Case EPaymentHistoGrpCriteria.EPHGCClientName
                request = request & ", C.Name"
            Case EPaymentHistoGrpCriteria.EPHGCClientSurname
                request = request & ", C.Surname"
            Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
                request = request & ", C.Name, C.Surname"
            Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
                request = request & ", C.Code, C.Name, C.Surname"
            Case EPaymentHistoGrpCriteria.EPHGCClientType
                request = request & ", C.ClientType"
            Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
                request = request & ", P.ContractCustomerCode"
            Case EPaymentHistoGrpCriteria.EPHGCVoucher
                request = request & ", P.Voucher"
        End Select
        If NbGrp >= 2 Then
            Select Case grp2
                Case EPaymentHistoGrpCriteria.EPHGCClientCode
                    request = request & ", C.Code"
                Case EPaymentHistoGrpCriteria.EPHGCClientName
                    request = request & ", C.Name"
                Case EPaymentHistoGrpCriteria.EPHGCClientSurname
                    request = request & ", C.Surname"
                Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
                    request = request & ", C.Name, C.Surname"
                Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
                    request = request & ", C.Code, C.Name, C.Surname"
                Case EPaymentHistoGrpCriteria.EPHGCClientType
                    request = request & ", C.ClientType"
                Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
                    request = request & ", P.ContractCustomerCode"
                Case EPaymentHistoGrpCriteria.EPHGCVoucher
                    request = request & ", P.Voucher"
            End Select
        End If
        If NbGrp >= 3 Then
            Select Case grp3
                Case EPaymentHistoGrpCriteria.EPHGCClientCode
                    request = request & ", C.Code"
                Case EPaymentHistoGrpCriteria.EPHGCClientName
                    request = request & ", C.Name"
                Case EPaymentHistoGrpCriteria.EPHGCClientSurname
                    request = request & ", C.Surname"
                Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
                    request = request & ", C.Name, C.Surname"
                Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
                    request = request & ", C.Code, C.Name, C.Surname"
                Case EPaymentHistoGrpCriteria.EPHGCClientType
                    request = request & ", C.ClientType"
                Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
                    request = request & ", P.ContractCustomerCode"
                Case EPaymentHistoGrpCriteria.EPHGCVoucher
                    request = request & ", P.Voucher"
            End Select
        End If
        ' The report query runs through GGC, while the payment type and currency lookups below run
        ' through GD. If the query fails, Make returns at once, before any lookup is loaded.
        ok = GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResultNoNbr(request, Rs)
        If Not ok Then
            Return ok
        End If

        ' The payment type and currency lookups must be loaded before the loop reads them. ok
        ' keeps any failure, so the check below fails if any of these loads fails.
        ok = MakePaymentType()
        ' VB And does not short-circuit, so each load still runs after an earlier one failed; ok
        ' ends up False if any of them failed.
        ok = MakeCurrencies() And ok
        ' One label list is built per active group level, for the company and that level's
        ' criterion. Col4 and Col6 stay untouched when NbGrp is below 2 or 3.
        ok = GGlobal.MakeColLabel(Col2, Company, grp1) And ok
        If NbGrp >= 2 Then
            ok = GGlobal.MakeColLabel(Col4, Company, grp2) And ok
        End If
        If NbGrp >= 3 Then
            ok = GGlobal.MakeColLabel(Col6, Company, grp3) And ok
        End If

        ' If a lookup failed, no row is read, the result set is still closed below, and Make
        ' returns False.
        If ok Then
            ' The loop ends at the end of the results or as soon as ok turns False. On a failure
            ' the set is not advanced, so the row that failed is the last one read.
            Do While Not (Rs.EOF Or Not ok)
                ' A new row object is made for each result row, so values set for an earlier row
                ' never carry over.
                GRPHisto = New GRPaymentHisto
                ' A payment type code that is missing from Ps raises error 8 with the code as its
                ' argument. That sets ok to False and ends the loop without writing the row.
                sp = GBasicGBGlobal_definst.GB.FindColItem(Ps, GGlobal.TrimObj(Rs.rdoColumns("PaymentTypeCode").Value))
                ok = Not sp Is Nothing
                If Not ok Then
                    GRCI.Error.Init(MMessage, 8, Label.EErrPaymentNotFound, GBasic.GDeclaration.EErrorLevel.ELError, "GReportPaymentHisto", "Make", GGlobal.TrimObj(Rs.rdoColumns("PaymentTypeCode").Value), "", 0, "")
                End If

                If ok Then
                    ' With a calendar, the row's AccountingDate picks the period. A row whose date
                    ' matches no period is skipped without error, and it is neither written nor
                    ' counted. Without a calendar, PeriodFound stays True and Period stays the
                    ' new, empty GPeriod.
                    If Not calendarcode Is Nothing Then
                        DateT.Value = Rs.rdoColumns("AccountingDate").Value
                        PeriodFound = GGlobal.FindSalePeriod(DateT, Period)
                    End If
                    If PeriodFound Then
                        ' The period dates and period type code are copied to every row. Without a
                        ' calendar they carry the empty GPeriod's values.
                        GRPHisto.PeriodStartDate.Value = Period.StartDate.Value
                        GRPHisto.PeriodEndDate.Value = Period.EndDate.Value
                        GRPHisto.PeriodLabel.Value = Period.PeriodType_Code.Value
                        GRPHisto.Label.Value = sp.Label.Value
                        ' OrderPaymentType keeps the payment type's DisplayOrder. A payment type
                        ' group level turns it into a two-digit sort key in the odd column.
                        GRPHisto.OrderPaymentType = sp.DisplayOrder
                        GRPHisto.PaymentTypeCode.SQLToVB(Rs.rdoColumns("PaymentTypeCode").Value)
                        GRPHisto.NbOperation = Rs.rdoColumns("NbOperation").Value
                        GRPHisto.Amount.Value = Rs.rdoColumns("Amount").Value
                        GRPHisto.Difference.Value = Rs.rdoColumns("Difference").Value
                        ' OperationDate is read only with Detail, because the column exists in the
                        ' result only then.
                        If Detail Then
                            GRPHisto.OperationDate.Value = Rs.rdoColumns("OperationDate").Value
                        End If
                        ' Only foreign rows get currency details: the row's trimmed currency code
                        ' must differ from both the main and the euro currency codes. A code
                        ' missing from Currencies leaves format, alpha code and CurrencyAmount at
                        ' their defaults.
                        If GGlobal.TrimObj(Rs.rdoColumns("currencyCode").Value) <> GDataGDGlobal_definst.GD.MainCurrency.Code.Value And GGlobal.TrimObj(Rs.rdoColumns("currencyCode").Value) <> GDataGDGlobal_definst.GD.EuroCurrency.Code.Value Then
                            currency = GBasicGBGlobal_definst.GB.FindColItem(Currencies, GGlobal.TrimObj(Rs.rdoColumns("currencyCode").Value))
                            If Not currency Is Nothing Then
                                GRPHisto.CurrencyFormat.Value = currency.CFormat.Value
                                GRPHisto.CurrencyCodeAlpha.Value = currency.CodeAlpha.Value
                                GRPHisto.CurrencyAmount.Value = Rs.rdoColumns("CurrencyAmount").Value
                            End If
                        End If

                        ' When a second currency is configured, the summed main-currency Amount is
                        ' converted into it. If Convert fails, EuroAmount stays unset; ok is then
                        ' overwritten by AddNew below, so the row is still written and the loop
                        ' goes on.
                        If Not GDataGDGlobal_definst.GD.SecondCurrency Is Nothing Then
                            ok = GDataGDGlobal_definst.GD.MainCurrency.Convert(GRPHisto.Amount.Value, GDataGDGlobal_definst.GD.SecondCurrency, value)
                            If ok Then
                                GRPHisto.EuroAmount.Value = value
                            End If
                        End If

                        ' Without DetailGroup the group columns stay empty and rows carry only
                        ' payment type, amounts and counts. For each level the first switch fills
                        ' the odd column and the second fills the even one. The first must run
                        ' first, because the second reads DateT and LabelKey set by it.
                        If DetailGroup Then
                            Select Case grp1
                                ' A date level puts DateFormatStringRevDB in the odd column and
                                ' later DateFormatString of the same DateT in the even column.
                                Case EPaymentHistoGrpCriteria.EPHGCAccountingDate
                                    DateT.Value = Rs.rdoColumns("AccountingDate").Value
                                    GRPHisto.Col1.Value = DateT.DateFormatStringRevDB()
                                    LabelKey.Value = ""
                                Case EPaymentHistoGrpCriteria.EPHGCClientCode
                                    GRPHisto.Col1.SQLToVB(Rs.rdoColumns("Code").Value)
                                    LabelKey.Value = ""
                                Case EPaymentHistoGrpCriteria.EPHGCClientName
                                    GRPHisto.Col1.SQLToVB(Rs.rdoColumns("Name").Value)
                                    LabelKey.Value = ""
                                Case EPaymentHistoGrpCriteria.EPHGCClientSurname
                                    GRPHisto.Col1.SQLToVB(Rs.rdoColumns("Surname").Value)
                                    LabelKey.Value = ""
                                Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
                                    GRPHisto.Col1.SQLToVB((GGlobal.TrimObj(Rs.rdoColumns("Name").Value) & " " & GGlobal.TrimObj(Rs.rdoColumns("Surname").Value)))
                                    LabelKey.Value = ""
                                Case EPaymentHistoGrpCriteria.EPHGCClientType
                                    GRPHisto.Col1.SQLToVB(Rs.rdoColumns("ClientType").Value)
                                    LabelKey.Value = ""
                                Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
                                    GRPHisto.Col1.SQLToVB(GGlobal.TrimObj(Rs.rdoColumns("Code").Value) & " " & GGlobal.TrimObj(Rs.rdoColumns("Name").Value) & " " & GGlobal.TrimObj(Rs.rdoColumns("Surname").Value))
                                    LabelKey.Value = ""
                                ' Contract customer labels are keyed by company code followed by
                                ' the contract customer code. For example, company "01" and code
                                ' "C5" give "01C5", which is then looked up in Col2.
                                Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
                                    GRPHisto.Col1.SQLToVB(Rs.rdoColumns("ContractCustomerCode").Value)
                                    LabelKey.Value = GGlobal.TrimObj(Rs.rdoColumns("CompanyCode").Value) & GRPHisto.Col1.Value
                                Case EPaymentHistoGrpCriteria.EPHGCVoucher
                                    GRPHisto.Col1.SQLToVB(Rs.rdoColumns("Voucher").Value)
                                    LabelKey.Value = ""
                                ' Right("0" & order, 2) pads the display order to two digits: 3
                                ' gives "03" and 12 stays "12". LabelKey is not reset here because
                                ' the payment type label is taken from the row's Label, not from
                                ' Col2.
                                Case EPaymentHistoGrpCriteria.EPHGCPaymentType
                                    GRPHisto.Col1.Value = VB.Right("0" & GRPHisto.OrderPaymentType, 2)
                                Case EPaymentHistoGrpCriteria.EPHGCCurrency
                                    ' The currency level puts the trimmed currency code in the odd
                                    ' column. Its label is looked up in Currencies in the next
                                    ' switch.
                                    GRPHisto.Col1.Value = GGlobal.TrimObj(Rs.rdoColumns("CurrencyCode").Value)
                            End Select
                            ' Date, payment type and currency texts are built directly. Every
                            ' other criterion is looked up in Col2 by LabelKey, which is non-empty
                            ' only for contract customers.
                            Select Case grp1
                                Case EPaymentHistoGrpCriteria.EPHGCAccountingDate
                                    GRPHisto.Col2.Value = DateT.DateFormatString()
                                Case EPaymentHistoGrpCriteria.EPHGCPaymentType
                                    GRPHisto.Col2.Value = GRPHisto.Label.Value
                                Case EPaymentHistoGrpCriteria.EPHGCCurrency
                                    currency = GBasicGBGlobal_definst.GB.FindColItem(Currencies, GGlobal.TrimObj(Rs.rdoColumns("currencyCode").Value))
                                    If Not currency Is Nothing Then
                                        ' If the currency code is not in Currencies, Col2 keeps
                                        ' the value it had before.
                                        GRPHisto.Col2.Value = currency.Label.Value
                                    End If
                                Case Else
                                    GRPHisto.Col2.Value = GGlobal.FindStringValue(Col2, LabelKey.Value)

                            End Select

                            ' Level 2 repeats the level 1 logic into Col3 and Col4, with label
                            ' lookups in the Col4 list. LabelKey and DateT are reused, so the
                            ' first switch must again run before the second.
                            If NbGrp >= 2 Then
                                Select Case grp2
                                    Case EPaymentHistoGrpCriteria.EPHGCAccountingDate
                                        DateT.Value = Rs.rdoColumns("AccountingDate").Value
                                        GRPHisto.Col3.Value = DateT.DateFormatStringRevDB()
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCClientCode
                                        GRPHisto.Col3.SQLToVB(Rs.rdoColumns("Code").Value)
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCClientName
                                        GRPHisto.Col3.SQLToVB(Rs.rdoColumns("Name").Value)
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCClientSurname
                                        GRPHisto.Col3.SQLToVB(Rs.rdoColumns("Surname").Value)
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
                                        GRPHisto.Col3.SQLToVB((GGlobal.TrimObj(Rs.rdoColumns("Name").Value) & " " & GGlobal.TrimObj(Rs.rdoColumns("Surname").Value)))
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCClientType
                                        GRPHisto.Col3.SQLToVB(Rs.rdoColumns("ClientType").Value)
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
                                        GRPHisto.Col3.SQLToVB(GGlobal.TrimObj(Rs.rdoColumns("Code").Value) & " " & GGlobal.TrimObj(Rs.rdoColumns("Name").Value) & " " & GGlobal.TrimObj(Rs.rdoColumns("Surname").Value))
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
                                        GRPHisto.Col3.SQLToVB(Rs.rdoColumns("ContractCustomerCode").Value)
                                        LabelKey.Value = GGlobal.TrimObj(Rs.rdoColumns("CompanyCode").Value) & GRPHisto.Col3.Value
                                    Case EPaymentHistoGrpCriteria.EPHGCVoucher
                                        GRPHisto.Col3.SQLToVB(Rs.rdoColumns("Voucher").Value)
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCPaymentType
                                        GRPHisto.Col3.Value = VB.Right("0" & GRPHisto.OrderPaymentType, 2)
                                    Case EPaymentHistoGrpCriteria.EPHGCCurrency
                                        GRPHisto.Col3.Value = GGlobal.TrimObj(Rs.rdoColumns("CurrencyCode").Value)
                                End Select
                                ' For criteria other than date, payment type and currency, Col4
                                ' comes from the Col4 list by the LabelKey the switch above has
                                ' just set. That key is non-empty only for a contract customer at
                                ' this level.
                                Select Case grp2
                                    Case EPaymentHistoGrpCriteria.EPHGCAccountingDate
                                        GRPHisto.Col4.Value = DateT.DateFormatString()
                                    Case EPaymentHistoGrpCriteria.EPHGCPaymentType
                                        GRPHisto.Col4.Value = GRPHisto.Label.Value
                                    Case EPaymentHistoGrpCriteria.EPHGCCurrency
                                        currency = GBasicGBGlobal_definst.GB.FindColItem(Currencies, GGlobal.TrimObj(Rs.rdoColumns("currencyCode").Value))
                                        If Not currency Is Nothing Then
                                            GRPHisto.Col4.Value = currency.Label.Value
                                        End If
                                    Case Else
                                        GRPHisto.Col4.Value = GGlobal.FindStringValue(Col4, LabelKey.Value)
                                End Select
                            End If


                            ' Level 3 repeats the same two-step logic into Col5 and Col6, with
                            ' label lookups in the Col6 list.
                            If NbGrp >= 3 Then
                                Select Case grp3
                                    Case EPaymentHistoGrpCriteria.EPHGCAccountingDate
                                        DateT.Value = Rs.rdoColumns("AccountingDate").Value
                                        GRPHisto.Col5.Value = DateT.DateFormatStringRevDB()
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCClientCode
                                        GRPHisto.Col5.SQLToVB(Rs.rdoColumns("Code").Value)
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCClientName
                                        GRPHisto.Col5.SQLToVB(Rs.rdoColumns("Name").Value)
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCClientSurname
                                        GRPHisto.Col5.SQLToVB(Rs.rdoColumns("Surname").Value)
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
                                        GRPHisto.Col5.SQLToVB((GGlobal.TrimObj(Rs.rdoColumns("Name").Value) & " " & GGlobal.TrimObj(Rs.rdoColumns("Surname").Value)))
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCClientType
                                        GRPHisto.Col5.SQLToVB(Rs.rdoColumns("ClientType").Value)
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
                                        GRPHisto.Col5.SQLToVB(GGlobal.TrimObj(Rs.rdoColumns("Code").Value) & " " & GGlobal.TrimObj(Rs.rdoColumns("Name").Value) & " " & GGlobal.TrimObj(Rs.rdoColumns("Surname").Value))
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
                                        GRPHisto.Col5.SQLToVB(Rs.rdoColumns("ContractCustomerCode").Value)
                                        LabelKey.Value = GGlobal.TrimObj(Rs.rdoColumns("CompanyCode").Value) & GRPHisto.Col5.Value
                                    Case EPaymentHistoGrpCriteria.EPHGCVoucher
                                        GRPHisto.Col5.SQLToVB(Rs.rdoColumns("Voucher").Value)
                                        LabelKey.Value = ""
                                    Case EPaymentHistoGrpCriteria.EPHGCPaymentType
                                        GRPHisto.Col5.Value = VB.Right("0" & GRPHisto.OrderPaymentType, 2)
                                    Case EPaymentHistoGrpCriteria.EPHGCCurrency
                                        GRPHisto.Col5.Value = GGlobal.TrimObj(Rs.rdoColumns("CurrencyCode").Value)
                                End Select

                                ' As for the other levels, Col6 relies on DateT and LabelKey from
                                ' the switch just above, never on values left by level 1 or 2.
                                Select Case grp3
                                    Case EPaymentHistoGrpCriteria.EPHGCAccountingDate
                                        GRPHisto.Col6.Value = DateT.DateFormatString()
                                    Case EPaymentHistoGrpCriteria.EPHGCPaymentType
                                        GRPHisto.Col6.Value = GRPHisto.Label.Value
                                    Case EPaymentHistoGrpCriteria.EPHGCCurrency
                                        currency = GBasicGBGlobal_definst.GB.FindColItem(Currencies, GGlobal.TrimObj(Rs.rdoColumns("currencyCode").Value))
                                        If Not currency Is Nothing Then
                                            GRPHisto.Col6.Value = currency.Label.Value
                                        End If
                                    Case Else
                                        GRPHisto.Col6.Value = GGlobal.FindStringValue(Col6, LabelKey.Value)
                                End Select
                            End If
                        End If


                        ' Writes the row. A False result ends the loop on this row, and Make
                        ' returns False.
                        ok = GRPHisto.AddNew(False)

                        If ok Then
                            ' i starts at 0, as left by the format loop, and counts written rows.
                            ' The status text is refreshed every 50 rows, at 50, 100, 150 and so
                            ' on.
                            i = i + 1
                            If i Mod 50 = 0 Then
                                StatusBar.State(1, GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.EStbBuildingInfo) & " (" & CStr(i) & ")")
                            End If
                        End If
                    End If
                End If
                ' The set is advanced only after success, so a failure leaves the loop through ok
                ' rather than through EOF.
                If ok Then
                    Rs.MoveNext()
                End If
            Loop
        End If
        ' The result set is closed on both the success and the failure paths that reach here,
        ' including when the lookups failed.
        If Not Rs Is Nothing Then
            Rs.Close()
        End If
        ' Waits through FSystem.Sleep(500) before handing back the last ok value.
        GBasicGBGlobal_definst.GB.FSystem.Sleep(500)

        Return ok
    End Function

    ''' <summary>
    ''' Resets GRCI.CR and writes header formulas 0 to 4, then rebuilds the report filter lines.
    ''' With a calendar, only formula 3 is set and it shows the calendar code; formula 4 is not
    ''' written, since Reset has just cleared the earlier settings.
    ''' </summary>
    Public Sub Header(ByRef Company As GData.GCompany, ByRef companys As String, ByRef Codes As GCollectionGCriteria, ByRef Names As GCollectionGCriteria, ByRef Surnames As GCollectionGCriteria, ByRef Types As GCollectionGCriteria, ByRef Payments As GCollectionGCriteria, ByRef CCs As GCollectionGCriteria, ByRef DateDeb As GBDate, ByRef DateEnd As GBDate, ByRef calendarcode As GBString)

        GRCI.CR.Reset()

        With GRCI.CR
            ' The print line joins the edit label, the current date and time from Now, and the
            ' active season label.
            .FFormulas(0) = "FRHNow='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentList, ELabelHeader.ELEdit)) & " " & VB.Now & " - " & GBasicGBGlobal_definst.GB.VBtoCR(GBasicGBGlobal_definst.GB.ActiveSeasonLabel) & "'"
            .FFormulas(1) = "FRHEditComp='" & Company.Name.VBtoCR & " (" & Company.Code.VBtoCR & ")'"
            .FFormulas(2) = "FRHCompany='" & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentList, ELabelHeader.ELHCompany) & " " & GBasicGBGlobal_definst.GB.VBtoCR(companys) & "'"
            If calendarcode Is Nothing Then
                ' The begin and end labels are padded to different widths (TABUD and TABUF) before
                ' ": " and the formatted date are added.
                .FFormulas(3) = "FRHBeginDate='" & GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentList, ELabelHeader.ELBeginDate), TABUD) & ": " & DateDeb.DateFormatString() & "'"
                .FFormulas(4) = "FRHEndDate='" & GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentList, ELabelHeader.ELEndDate), TABUF) & ": " & DateEnd.DateFormatString() & "'"
            Else
                .FFormulas(3) = "FRHBeginDate='" & GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentList, ELabelHeader.ELCalendar), TABUD) & ": " & calendarcode.Value & "'"
            End If
        End With

        ' Filters are cleared first, so lines from an earlier report are not kept. Each
        ' MakeReportFilter call then gets a label padded to TABU followed by ": ", together with
        ' one criteria collection.
        GGlobal.ClearReportFilter()
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentList, ELabelHeader.ELHClientCode), TABU) & ": ", Codes)
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentList, ELabelHeader.ELHName), TABU) & ": ", Names)
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentList, ELabelHeader.ELHSurname), TABU) & ": ", Surnames)
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentList, ELabelHeader.ELHType), TABU) & ": ", Types)
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentList, ELabelHeader.ELHPayment), TABU) & ": ", Payments)
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentList, ELabelHeader.ELHContractCustomer), TABU) & ": ", CCs)

    End Sub

    ''' <summary>
    ''' Sets the report and window titles, writes formulas 6 to 33 and the PDetail parameter, reads
    ''' the report file name from the config, and finally starts the report on the given
    ''' destination. Uses the same grouping arguments as Make, so the flags it writes describe the
    ''' rows Make produced.
    ''' </summary>
    Public Sub Edit(ByRef destination As Short, ByRef grp1 As EPaymentHistoGrpCriteria, ByRef grp2 As EPaymentHistoGrpCriteria, ByRef grp3 As EPaymentHistoGrpCriteria, ByRef NbGrp As Short, ByRef Detail As Boolean, ByRef DetailGroup As Boolean, ByRef RTitle As GBString, ByRef calendarcode As GBString)

        Dim value As String = ""
        Dim Nb As Short
        Dim ok As Boolean
        Dim Parameters As String

        ok = True
        ' A non-empty RTitle is used as is. Otherwise, with DetailGroup, the title is built from
        ' the level names. Example: grp1 ClientCode, grp2 AccountingDate, NbGrp 2 and Detail give
        ' ELTitleClient, ELTitleDate2 and ELTitleDetail joined by spaces. Without DetailGroup it
        ' is ELTitleSimple.
        If RTitle.Value = "" Then
            If DetailGroup Then
                Select Case grp1
                    Case EPaymentHistoGrpCriteria.EPHGCAccountingDate
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleDate)
                    Case EPaymentHistoGrpCriteria.EPHGCClientCode
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleClient)
                    Case EPaymentHistoGrpCriteria.EPHGCClientName
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleName)
                    Case EPaymentHistoGrpCriteria.EPHGCClientSurname
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleSurname)
                    Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleNameSurname)
                    Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleClientNameSurname)
                    Case EPaymentHistoGrpCriteria.EPHGCClientType
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleClientType)
                    Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleContractcustomer)
                    Case EPaymentHistoGrpCriteria.EPHGCVoucher
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleVoucher)
                    Case EPaymentHistoGrpCriteria.EPHGCPaymentType
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitlePaymentType)
                    Case EPaymentHistoGrpCriteria.EPHGCCurrency
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleCurrency)
                End Select

                ' Levels 2 and 3 append the "2" form of their title text, so a criterion reads
                ' differently after the first level.
                If NbGrp >= 2 Then
                    Select Case grp2
                        Case EPaymentHistoGrpCriteria.EPHGCAccountingDate
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleDate2)
                        Case EPaymentHistoGrpCriteria.EPHGCClientCode
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleClient2)
                        Case EPaymentHistoGrpCriteria.EPHGCClientName
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleName2)
                        Case EPaymentHistoGrpCriteria.EPHGCClientSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleSurname2)
                        Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleNameSurname2)
                        Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleClientNameSurname2)
                        Case EPaymentHistoGrpCriteria.EPHGCClientType
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleClientType2)
                        Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleContractcustomer2)
                        Case EPaymentHistoGrpCriteria.EPHGCVoucher
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleVoucher2)
                        Case EPaymentHistoGrpCriteria.EPHGCPaymentType
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitlePaymentType2)
                        Case EPaymentHistoGrpCriteria.EPHGCCurrency
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleCurrency2)
                    End Select
                End If

                If NbGrp >= 3 Then
                    Select Case grp3
                        Case EPaymentHistoGrpCriteria.EPHGCAccountingDate
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleDate2)
                        Case EPaymentHistoGrpCriteria.EPHGCClientCode
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleClient2)
                        Case EPaymentHistoGrpCriteria.EPHGCClientName
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleName2)
                        Case EPaymentHistoGrpCriteria.EPHGCClientSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleSurname2)
                        Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleNameSurname2)
                        Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleClientNameSurname2)
                        Case EPaymentHistoGrpCriteria.EPHGCClientType
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleClientType2)
                        Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleContractcustomer2)
                        Case EPaymentHistoGrpCriteria.EPHGCVoucher
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleVoucher2)
                        Case EPaymentHistoGrpCriteria.EPHGCPaymentType
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitlePaymentType2)
                        Case EPaymentHistoGrpCriteria.EPHGCCurrency
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleCurrency2)
                    End Select
                End If

                ' The detail suffix is added only to a title built with DetailGroup, not to the
                ' simple title.
                If Detail Then
                    GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleDetail)
                End If
            Else
                GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTitleSimple)
            End If
        Else
            GRCI.CR.ReportTitle = RTitle.Value
        End If
        GRCI.CR.WindowTitle = GRCI.CR.ReportTitle

        ' Edit's formulas start at index 6, after the header formulas 0 to 4 that Header writes,
        ' so the two sets never overwrite each other.
        Nb = 6
        GRCI.CR.FFormulas(Nb + 0) = "FGH1NbOperation='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELNbOperation)) & "'"
        GRCI.CR.FFormulas(Nb + 1) = "FGH1Amount='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELAmount)) & "'"
        GRCI.CR.FFormulas(Nb + 2) = "FGH1Payment='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELPayment)) & "'"
        GRCI.CR.FFormulas(Nb + 3) = "FGH1AmountCurrency='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELAmountCurrency)) & "'"
        GRCI.CR.FFormulas(Nb + 4) = "FGH1Difference='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELDifference)) & "'"
        GRCI.CR.FFormulas(Nb + 5) = "FGF1Total='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELTotal)) & "'"
        GRCI.CR.FFormulas(Nb + 6) = "FRFGeneral='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELGeneral)) & "'"

        ' The currency code is given a blank on the side facing the amount when WithBlank is set.
        ' For an alpha code "ABC", SymbolFirst gives "ABC " and otherwise " ABC".
        Parameters = GDataGDGlobal_definst.GD.MainCurrency.CodeAlpha.VBtoCR
        If GDataGDGlobal_definst.GD.MainCurrency.WithBlank.Value Then
            If GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value Then
                Parameters = Parameters & " "
            Else
                Parameters = " " & Parameters
            End If
        End If
        GRCI.CR.FFormulas(Nb + 7) = "FCodeAlpha='" & Parameters & "'"
        GRCI.CR.FFormulas(Nb + 8) = "FFormat='" & GDataGDGlobal_definst.GD.MainCurrency.CFormat.VBtoCR & "'"
        ' Formulas 15 to 17 are written only when a second currency exists. Otherwise they keep
        ' whatever GRCI.CR.Reset in Header left.
        If Not GDataGDGlobal_definst.GD.SecondCurrency Is Nothing Then
            ' The second currency code always gets a leading blank, unlike the main one, whose
            ' blank depends on WithBlank and SymbolFirst.
            GRCI.CR.FFormulas(Nb + 9) = "FCodeAlphaSecond=' " & GDataGDGlobal_definst.GD.SecondCurrency.CodeAlpha.VBtoCR & "'"
            GRCI.CR.FFormulas(Nb + 10) = "FFormatSecond='" & GDataGDGlobal_definst.GD.SecondCurrency.CFormat.VBtoCR & "'"
            GRCI.CR.FFormulas(Nb + 11) = "FGH1AmountSecond='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELAmountSecond) & " " & GDataGDGlobal_definst.GD.SecondCurrency.Label.Value) & "'"
        End If

        ' One date flag per level. grp2 and grp3 are tested even when NbGrp is lower, so a stale
        ' criterion there can still set its flag.
        GRCI.CR.FFormulas(Nb + 12) = CStr(VB.IIf(grp1 = EPaymentHistoGrpCriteria.EPHGCAccountingDate, "FIsDate1='1'", "FIsDate1='0'"))
        GRCI.CR.FFormulas(Nb + 13) = CStr(VB.IIf(grp2 = EPaymentHistoGrpCriteria.EPHGCAccountingDate, "FIsDate2='1'", "FIsDate2='0'"))
        GRCI.CR.FFormulas(Nb + 14) = CStr(VB.IIf(grp3 = EPaymentHistoGrpCriteria.EPHGCAccountingDate, "FIsDate3='1'", "FIsDate3='0'"))
        GRCI.CR.FFormulas(Nb + 15) = "FNbGrp='" & VB.Trim(Str(NbGrp)) & "'"

        ' FSimple is '1' only for a single payment type level without Detail.
        If NbGrp = 1 And grp1 = EPaymentHistoGrpCriteria.EPHGCPaymentType And Not Detail Then
            GRCI.CR.FFormulas(Nb + 16) = "FSimple='1'"
        Else
            GRCI.CR.FFormulas(Nb + 16) = "FSimple='0'"
        End If

        GRCI.CR.FFormulas(Nb + 17) = CStr(VB.IIf(grp1 = EPaymentHistoGrpCriteria.EPHGCPaymentType, "FPaymentType1='1'", "FPaymentType1='0'"))
        GRCI.CR.FFormulas(Nb + 18) = CStr(VB.IIf(grp2 = EPaymentHistoGrpCriteria.EPHGCPaymentType, "FPaymentType2='1'", "FPaymentType2='0'"))
        GRCI.CR.FFormulas(Nb + 19) = CStr(VB.IIf(grp3 = EPaymentHistoGrpCriteria.EPHGCPaymentType, "FPaymentType3='1'", "FPaymentType3='0'"))

        ' The currency flags carry down the levels. FCurrency2 is set when level 1 or 2 groups by
        ' currency, and FCurrency3 when any level does; grp1 = Currency sets all three to '1'.
        GRCI.CR.FFormulas(Nb + 20) = CStr(VB.IIf(grp1 = EPaymentHistoGrpCriteria.EPHGCCurrency, "FCurrency1='1'", "FCurrency1='0'"))
        GRCI.CR.FFormulas(Nb + 21) = CStr(VB.IIf(grp2 = EPaymentHistoGrpCriteria.EPHGCCurrency Or grp1 = EPaymentHistoGrpCriteria.EPHGCCurrency, "FCurrency2='1'", "FCurrency2='0'"))
        GRCI.CR.FFormulas(Nb + 22) = CStr(VB.IIf(grp3 = EPaymentHistoGrpCriteria.EPHGCCurrency Or grp2 = EPaymentHistoGrpCriteria.EPHGCCurrency Or grp1 = EPaymentHistoGrpCriteria.EPHGCCurrency, "FCurrency3='1'", "FCurrency3='0'"))

        GRCI.CR.FFormulas(Nb + 23) = "FGH1OperationDate='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.ELOperationDate)) & "'"
        GRCI.CR.FFormulas(Nb + 24) = "FRFTotalTurnOver='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDPaymentHisto, Label.EFRFTotalTurnOver)) & "'"

        ' PDetail goes through ParameterFields rather than formulas and carries 1 or 0 for Detail.
        If Detail Then
            GRCI.CR.ParameterFields(0) = "PDetail;1;TRUE"
        Else
            GRCI.CR.ParameterFields(0) = "PDetail;0;TRUE"
        End If

        ' An empty FCalendarCode means a date range was used rather than a calendar.
        If Not calendarcode Is Nothing Then
            GRCI.CR.FFormulas(Nb + 25) = "FCalendarCode='" & calendarcode.Value & "'"
        Else
            GRCI.CR.FFormulas(Nb + 25) = "FCalendarCode=''"
        End If

        ' IIf returns 1 or 0, and string concatenation turns them into '1' or '0'.
        GRCI.CR.FFormulas(Nb + 26) = "FDetailGroup='" & VB.IIf(DetailGroup = True, 1, 0) & "'"
        ' FSymbolPlace tells the report whether the main currency symbol goes before or after
        ' amounts.
        GRCI.CR.FFormulas(Nb + 27) = "FSymbolPlace='" & VB.IIf(GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value, "Before", "After") & "'"

        ' The report file name comes from config section PaymentHisto, key Report, and is joined
        ' to G7Path with a backslash.
        ok = GGlobal.Config.ReadString("PaymentHisto", "Report", "", value, False)
        GRCI.CR.ReportFileName = GBasicGBGlobal_definst.GB.G7Path & "\" & value
        GRCI.CR.Destination = destination
        GRCI.CR.WindowState = FormWindowState.Maximized
        ' InitCR runs only after every formula, title, file name and destination is set. Setting
        ' Action to 1 is the final step.
        GRCI.InitCR()
        GRCI.CR.Action = 1


    End Sub
    ''' <summary>
    ''' Loads every TCurrency row into Currencies as a GCurrency keyed by trimmed code, with label,
    ''' trimmed alpha code and trimmed format. Returns the query result: on failure nothing is added
    ''' and the result set is still closed if one was returned.
    ''' </summary>
    Private Function MakeCurrencies() As Boolean

        Dim Rs As GMDBResultSet = Nothing
        Dim req As String
        Dim currency As GCurrency
        Dim ok As Boolean

        req = "SELECT Code, Label, CodeAlpha, Format"
        req = req & " FROM TCurrency"
        ok = GDataGDGlobal_definst.GD.ExecuteQueryWithResultNoNbr(req, Rs)
        If ok Then
            Do While Not (Rs.EOF)

                currency = New GCurrency
                ' Code is stored untrimmed on the object, while the collection key at Add is
                ' trimmed, matching the trimmed codes Make looks up.
                currency.Code.Value = Rs.rdoColumns("Code").Value
                currency.Label.SQLToVB(Rs.rdoColumns("Label"))
                currency.CodeAlpha.Value = VB.Trim(Rs.rdoColumns("CodeAlpha").Value)
                currency.CFormat.Value = VB.Trim(Rs.rdoColumns("Format").Value)

                ' Collection.Add needs a unique key, so each TCurrency code must be distinct after
                ' trimming.
                Currencies.Add(currency, VB.Trim(Rs.rdoColumns("Code").Value), , )
                Rs.MoveNext()
            Loop
        End If
        If Not Rs Is Nothing Then
            Rs.Close()

        End If
        Return ok
    End Function

    ''' <summary>
    ''' Loads every PaymentType row into Ps as a GPaymentType with label, code and display order,
    ''' keyed by the code as converted by SQLToVB. Make looks entries up by trimmed code and fails a
    ''' row whose code is not found.
    ''' </summary>
    Private Function MakePaymentType() As Boolean

        Dim Rs As GMDBResultSet = Nothing
        Dim req As String
        Dim ok As Boolean
        Dim p As GPaymentType

        req = "SELECT Code, Label, DisplayOrder"
        req = req & " FROM PaymentType"
        ok = GDataGDGlobal_definst.GD.ExecuteQueryWithResultNoNbr(req, Rs)
        If ok Then
            Do While Not (Rs.EOF)
                p = New GPaymentType
                p.Label.SQLToVB(Rs.rdoColumns("Label").Value)
                p.Code.SQLToVB(Rs.rdoColumns("Code").Value)
                ' DisplayOrder feeds OrderPaymentType in Make, which turns it into the two-digit
                ' sort key of a payment type level.
                p.DisplayOrder = Rs.rdoColumns("DisplayOrder").Value
                ' Keys must be unique for Collection.Add, so duplicate payment type codes would
                ' stop the load.
                Ps.Add(p, p.Code.Value, , )
                Rs.MoveNext()
            Loop
        End If
        If Not Rs Is Nothing Then
            Rs.Close()

        End If
        Return ok
    End Function

End Class
