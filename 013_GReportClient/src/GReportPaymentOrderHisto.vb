' Builds a payment-order history report in three calls: Make fills the GRPaymentOrderHisto table
' from the database, Header writes the header formulas and filter lines into GRCI.CR, and Edit
' writes the title, column labels and grouping flags and then starts the report file named in the
' configuration. Make sends one UNION query over current and encashed payment orders joined to
' their clients, and Regroup and RegroupBy add the select and group-by columns for up to three
' grouping levels. Before reading rows, Make loads payment types into Ps, currencies into
' Currencies and level labels into Col2, Col4 and Col6, and it resolves each aggregated row
' against them before adding it. Header resets GRCI.CR and fills formula slots 0 to 4, while Edit
' fills slots 5 and up without resetting, so Header must run before Edit. Option Strict Off lets
' result-set values and collection lookups be assigned to typed fields without explicit
' conversions.
Option Strict Off
Option Explicit On 

Imports GBasic
Imports GData
Imports GUI
Imports GGCLient
Imports GDeclaration


''' <summary>
''' The ProgId attribute gives COM clients the name under which they create this class. Changing the
''' string breaks every caller that creates the object by that name.
''' </summary>
<System.Runtime.InteropServices.ProgId("GReportPaymentOrderHisto_NET.GReportPaymentOrderHisto")> Public Class GReportPaymentOrderHisto
	
	''' <summary>
	''' Widths passed to GB.Tabul to pad header labels before their colon. TABUD pads the begin-date
	''' or calendar line, TABUF pads the end-date line, and TABU pads every filter line that Header
	''' writes.
	''' </summary>
	Const TABU As Short = 22
	Const TABUF As Short = 8
	Const TABUD As Short = 10
	Const TABUC As Short = 17
	
	''' <summary>
	''' Message identifiers passed to MMessage.FindMessage in the EGGCDPaymentOrderHisto domain by
	''' their numeric value. Inserting or reordering members therefore changes which message each
	''' name fetches. Members ending in 2 hold the wording Edit appends to the title when a
	''' criterion is the second or third grouping level.
	''' </summary>
	Private Enum Label
		ELTitlePaymentDate
		ELTitleClient
		ELTitleName
		ELTitleSurname
		ELTitleNameSurname
		ELTitleClientNameSurname
		ELTitleClientType
		ELTitleContractcustomer
		ELTitlePaymentOrderCode
		ELTitlePaymentType
		ELTitleCurrency
		ELTitlePaymentDate2
		ELTitleClient2
		ELTitleName2
		ELTitleSurname2
		ELTitleNameSurname2
		ELTitleClientNameSurname2
		ELTitleClientType2
		ELTitleContractcustomer2
		ELTitlePaymentOrderCode2
		ELTitlePaymentType2
		ELTitleCurrency2
		ELTitleDetail
		ELTitleSimple
		ELNbOperation
		ELAmount
		ELTotal
		ELGeneral
		ELAmountSecond
		ELAmountCurrency
		ELPayment
		ELOperationDate
		ELDifference
		EFRFTotalTurnOver
		EErrPaymentNotFound
		EStbConsultingDB
		EStbBuildingInfo
		ELTitleEndValidityDate
		ELTitleEncashDate
		ELTitleEndValidityDate2
		ELTitleEncashDate2
	End Enum
	
	''' <summary>
	''' Message identifiers in the EGGCDHeaderPaymentOrderHisto domain, used by Header for the print
	''' line, the date or calendar lines and the filter labels. They are also passed by numeric
	''' value, so member order matters.
	''' </summary>
	Private Enum ELabelHeader
		ELEdit
		ELHClientCode
		ELHName
		ELHSurname
		ELHType
		ELHPayment
		ELHContractCustomer
		ELBeginDate
		ELEndDate
		ELCalendar
		ELCopyRight
		ELHCompany
		ELHStatus
	End Enum
	
	''' <summary>
	''' Labels for the first, second and third grouping levels. MakeColLabel fills them, and
	''' FindStringValue reads them with the key held in LabelKey.
	''' </summary>
	Dim Col2 As New GCollectionGBString
	Dim Col4 As New GCollectionGBString
	Dim Col6 As New GCollectionGBString
	
	''' <summary>
	''' Payment types keyed by code and filled by MakePaymentType. Make ends with an error on the
	''' first result row whose PaymentTypeCode is not a key here.
	''' </summary>
	Dim Ps As New Collection
	''' <summary>
	''' Currencies keyed by trimmed currency code and filled by MakeCurrencies. If a code is
	''' missing, Make simply leaves that row's foreign-currency fields or currency label unset, and
	''' reading continues.
	''' </summary>
	Dim Currencies As New Collection
	
	''' <summary>
	''' Returns True only when clearing the table, the query, every lookup load, and every row's
	''' currency conversion and insert all succeed. Grouping levels above NbGrp are not filled into
	''' columns, but grp2 and grp3 are still tested when deciding whether PaymentDate is selected.
	''' With a calendar code, DateDeb and DateEnd are ignored and the period condition from
	''' MakeTMPPeriods limits the dates. CCs may be Nothing.
	''' </summary>
	Public Function Make(ByRef Company As GBString, ByRef Payments As GCollectionGCriteria, ByRef Codes As GCollectionGCriteria, ByRef Names As GCollectionGCriteria, ByRef Surnames As GCollectionGCriteria, ByRef Types As GCollectionGCriteria, ByRef Status As GCollectionGCriteria, ByRef CCs As GCollectionGCriteria, ByRef DateDeb As GBDate, ByRef DateEnd As GBDate, ByRef calendarcode As GBString, ByRef grp1 As EPaymentHistoGrpCriteria, ByRef grp2 As EPaymentHistoGrpCriteria, ByRef grp3 As EPaymentHistoGrpCriteria, ByRef NbGrp As Short, ByRef Detail As Boolean, ByRef DetailGroup As Boolean, ByVal StatusBar As GStatusBar) As Boolean
		
		Dim RecAmount As Double
		Dim Res As Integer
		Dim Pos As Short
		' RC starts as Nothing so the Is Nothing test before RC.Close holds even if the query
		' never assigned it.
		Dim RC As GMDBResultSet = Nothing
		
		Dim p As GPaymentType
		Dim Pe As New GPeriod
		Dim DFrom As New GBDate
		Dim cur As New GCurrency
		Dim PeriodFound As Boolean
		
		Dim rdoQuery As String
		Dim queryWhere As String
		Dim queryHead As String
		Dim queryCurrent As String
		Dim queryEncashed As String
		' The contract-customer query parts start empty because they are built only when haveCC is
		' True.
		Dim queryWhereCC As String = ""
		Dim querySelect As String
		Dim querySelectCC As String = ""
		Dim queryGroupBy As String
		Dim queryGroupByCC As String = ""
		Dim querySort As String
		
		Dim whereTmpPeriod3 As String = ""
		Dim RPaymentOrderHisto As GRPaymentOrderHisto
		Dim LabelKey As New GBString
		Dim DecimalFormat As New GBString
		Dim haveCC As Boolean = False
		PeriodFound = True
		' haveCC is True here only if at least one contract-customer criterion is given. Regroup
		' can still switch it on later when a grouping level is the contract customer.
		If Not CCs Is Nothing Then
			haveCC = (CCs.Count > 0)
		End If
		
		' The status text is shown before any database work, so the user sees it during the delete
		' and the query.
		StatusBar.State(1, MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.EStbConsultingDB) & "...")
		' Everything after depends on this result. If DeleteAllGRPaymentOrderHisto returns False,
		' Make jumps to Quit and returns False without sending the query.
		Make = MRPaymentOrderHisto.DeleteAllGRPaymentOrderHisto(True)
		' whereTmpPeriod3 is passed to MakeTMPPeriods together with the P.PaymentDate column. It
		' is later appended to the WHERE clause in place of the DateDeb/DateEnd range.
		If Make AndAlso Not calendarcode Is Nothing Then
			Make = MakeTMPPeriods(Company, calendarcode, "P.PaymentDate", whereTmpPeriod3)
		End If
		If Not Make Then
			GoTo Quit
		End If
		
		' Removes everything up to and including each "#" of the main currency format, keeping
		' only what follows the last one. Example: "#,##0.00" becomes ",##0.00", then "#0.00",
		' then "0.00". InStr then returns 0, Mid from position 1 keeps "0.00", and the loop stops.
		' A format without "#" is left whole after the first pass.
		DecimalFormat.Value = GDataGDGlobal_definst.GD.MainCurrency.CFormat.Value
		Do 
			Pos = InStr(DecimalFormat.Value, "#")
			DecimalFormat.Value = Mid(DecimalFormat.Value, Pos + 1)
		Loop While Pos <> 0
		
		' queryHead is the SELECT part shared by every UNION branch. Each branch must produce the
		' same columns in the same order, so changes here apply to all of them at once.
		queryHead = "SELECT P.CompanyCode,P.Code,P.PaymentTypeCode,P.CurrencyCode,"
		queryHead = queryHead & "SUM(P.CurrencyAmount) AS CurrencyAmount,"
		' Amount is passed through SQLConverter's GFormatDouble with the decimal pattern derived
		' above, and then through GCDbl, both for the database type in GGC.BaseType, before the
		' SUM. Difference goes through the same pair with a fixed "0.00" pattern.
		queryHead = queryHead & "SUM(" & GBasicGBGlobal_definst.GB.SQLConverter.GCDbl(GGCLientGGCGlobal_definst.GGC.BaseType, GBasicGBGlobal_definst.GB.SQLConverter.GFormatDouble(GGCLientGGCGlobal_definst.GGC.BaseType, "P.Amount", DecimalFormat.VBtoSQL)) & ") AS Amount"
		queryHead = queryHead & ",SUM(" & GBasicGBGlobal_definst.GB.SQLConverter.GCDbl(GGCLientGGCGlobal_definst.GGC.BaseType, GBasicGBGlobal_definst.GB.SQLConverter.GFormatDouble(GGCLientGGCGlobal_definst.GGC.BaseType, "P.Difference", "'0.00'")) & ") AS Difference"
		queryHead = queryHead & ",COUNT(*) AS NbOperation, P.InternalStatus"
		' PaymentDate is needed when a calendar is used, because FindSalePeriod reads it on every
		' row, and when any level groups by payment date. This condition must stay identical to
		' the one on the GROUP BY side, or the query would select an ungrouped column.
		If (Not calendarcode Is Nothing) Or (grp1 = EPaymentHistoGrpCriteria.EPHGCPaymentDate) Or (grp2 = EPaymentHistoGrpCriteria.EPHGCPaymentDate) Or (grp3 = EPaymentHistoGrpCriteria.EPHGCPaymentDate) Then
			queryHead = queryHead & ",P.PaymentDate AS PaymentDate"
		End If
		
		' haveCC is passed ByRef as Regroup's NeedUnion. If any active level groups by contract
		' customer, haveCC turns True here even when CCs is empty. Example: grp1 =
		' ContractCustomer adds ", C.ContractCustomer_Code" and makes the next test True.
		querySelect = queryHead & Regroup(NbGrp, grp1, grp2, grp3, haveCC, False)
		If haveCC Then
			' This select differs from querySelect only in using P.ContractCustomer_Code instead
			' of the client's code. Column count and order therefore match, as UNION requires.
			querySelectCC = queryHead & Regroup(NbGrp, grp1, grp2, grp3, haveCC, True)
		End If
		
		' Orders are read from both the current and the encashed table, each joined to Client
		' through the WHERE clause that follows.
		queryCurrent = " FROM CurrentPaymentOrder AS P, Client AS C"
		queryEncashed = " FROM EncashPaymentOrder AS P, Client AS C"
		' The join is written in WHERE, so each order is paired only with the client of the same
		' company and code.
		queryWhere = " WHERE C.CompanyCode=P.CompanyCode"
		queryWhere = queryWhere & " AND C.Code=P.Client_Code"
		If calendarcode Is Nothing Then
			' Both bounds are inclusive and are converted with DateTimeVBtoSQL for the database
			' type in use.
			queryWhere = queryWhere & " AND P.PaymentDate >= " & DateDeb.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
			queryWhere = queryWhere & " AND P.PaymentDate <= " & DateEnd.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
		Else
			queryWhere = queryWhere & whereTmpPeriod3
		End If
		' The company filter and the MakeLimit and MakeStatusLimit conditions are appended before
		' queryWhereCC is copied, so every branch, plain or contract-customer, gets them.
		queryWhere = queryWhere & " AND P.CompanyCode" & Company.VBtoSQLEgal
		queryWhere = queryWhere & MakeLimit(Codes, "C.Code")
		queryWhere = queryWhere & MakeLimit(Names, "C.Name")
		queryWhere = queryWhere & MakeLimit(Surnames, "C.Surname")
		queryWhere = queryWhere & MakeLimit(Types, "C.ClientType")
		queryWhere = queryWhere & MakeStatusLimit(Status, "P.InternalStatus")
		queryWhere = queryWhere & MakeLimit(Payments, "P.PaymentTypeCode")
		' Orders with their own ContractCustomer_Code go to the contract-customer branches, where
		' they are limited and grouped by that code. Orders without one stay in the plain
		' branches, where they are limited and grouped by the client's contract customer.
		If haveCC Then
			' queryWhereCC is copied before the IS NULL test and the client-level limit are added
			' to queryWhere, so the order-level branches never get those two conditions.
			queryWhereCC = queryWhere & MakeCCLimit(CCs, "P.ContractCustomer_Code")
			' Together with the IS NULL test on the plain branches, this condition splits the
			' orders into two disjoint sets, so no order is counted in both kinds of branch.
			queryWhereCC = queryWhereCC & " AND NOT P.ContractCustomer_Code IS NULL"
			queryWhere = queryWhere & " AND P.ContractCustomer_Code IS NULL"
		End If
		' When haveCC is False there is no IS NULL split, and this client-level limit is the only
		' contract-customer condition; it applies to every order.
		queryWhere = queryWhere & MakeCCLimit(CCs, "C.ContractCustomer_Code")
		' queryHead is reused for the GROUP BY start. This is possible only because querySelect
		' and querySelectCC have already captured its SELECT text above.
		queryHead = " GROUP BY  P.CompanyCode, P.Code, P.PaymentTypeCode, "
		queryHead = queryHead & "P.CurrencyCode, P.InternalStatus"
		' Mirrors the PaymentDate condition of the SELECT, so P.PaymentDate is grouped exactly
		' when it is selected.
		If (Not calendarcode Is Nothing) Or (grp1 = EPaymentHistoGrpCriteria.EPHGCPaymentDate) Or (grp2 = EPaymentHistoGrpCriteria.EPHGCPaymentDate) Or (grp3 = EPaymentHistoGrpCriteria.EPHGCPaymentDate) Then
			queryHead = queryHead & ", P.PaymentDate"
		End If
		
		' RegroupBy gets the same levels and the same forUnion switch as Regroup, so each branch
		' groups by exactly the extra columns it selects.
		queryGroupBy = queryHead & RegroupBy(NbGrp, grp1, grp2, grp3, False)
		If haveCC Then
			queryGroupByCC = queryHead & RegroupBy(NbGrp, grp1, grp2, grp3, True)
		End If
		' The ORDER BY follows the last branch and sorts the whole UNION result by order code,
		' highest first.
		querySort = " ORDER BY P.Code DESC"
		
		' The query has two branches (current and encashed) or, when haveCC is True, four, adding
		' the contract-customer variant of each table.
		rdoQuery = "(" & querySelect & queryCurrent & queryWhere & queryGroupBy & ")"
		' UNION without ALL merges rows that are identical in every selected column, even when
		' they come from different branches.
		rdoQuery = rdoQuery & " UNION "
		rdoQuery = rdoQuery & "(" & querySelect & queryEncashed & queryWhere & queryGroupBy & ")"
		If haveCC Then
			rdoQuery = rdoQuery & " UNION "
			rdoQuery = rdoQuery & "(" & querySelectCC & queryCurrent & queryWhereCC & queryGroupByCC & ")"
			rdoQuery = rdoQuery & " UNION "
			rdoQuery = rdoQuery & "(" & querySelectCC & queryEncashed & queryWhereCC & queryGroupByCC & ")"
		End If
		rdoQuery = rdoQuery & querySort
		
		' The report query runs through the GGC connection, while the lookups below use GD. On
		' failure Make jumps to Quit and returns False.
		Make = GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResultNoNbr(rdoQuery, RC)
		If Not Make Then
			GoTo Quit
		End If
		
		' And is used instead of AndAlso, so every lookup is loaded even after an earlier one
		' fails. Make ends up False if any of them fails.
		Make = MakePaymentType
		Make = MakeCurrencies And Make
		
		Make = MakeColLabel(Col2, Company, grp1) And Make
		' Level labels are loaded only for active levels, matching the NbGrp tests that read Col4
		' and Col6 inside the loop.
		If NbGrp >= 2 Then
			Make = MakeColLabel(Col4, Company, grp2) And Make
		End If
		If NbGrp >= 3 Then
			Make = MakeColLabel(Col6, Company, grp3) And Make
		End If
		' If any lookup failed, no row is read, but RC is still closed below.
		If Make Then
			' The loop stops at the end of the result set or as soon as a step sets Make to False.
			' In that case the cursor is not advanced and Make returns False.
			While Not (RC.EOF Or Not Make)
				
				' A new record object is created for each row, so no field carries over from the
				' previous row.
				RPaymentOrderHisto = New GRPaymentOrderHisto
				
				' The trimmed code is used for the lookup, and a code absent from Ps sets Make to
				' False.
				p = GBasicGBGlobal_definst.GB.FindColItem(Ps, TrimObj(RC.rdoColumns("PaymentTypeCode").Value))
				Make = Not p Is Nothing
				If Not Make Then
					' The error carries the payment type code that was not found, and Make stays
					' False, which ends the loop.
					GRCI.Error.Init(MMessage, 11, Label.EErrPaymentNotFound, GBasic.GDeclaration.EErrorLevel.EError, "GReportPaymentOrderHisto", "Make", TrimObj(RC.rdoColumns("PaymentTypeCode").Value), "", 0, "")
				End If
				If Make Then
					' Without a calendar, PeriodFound stays True and every row is written with
					' the period fields of an unfilled GPeriod. With a calendar, a row whose
					' date falls in no sale period is skipped, but Make stays True and reading
					' goes on.
					If Not calendarcode Is Nothing Then 
						' DFrom serves as a scratch date throughout the loop. It is refilled
						' before each use because the grouping code below also overwrites it.
						DFrom.Value = RC.rdoColumns("PaymentDate").Value
						PeriodFound = FindSalePeriod(DFrom, Pe)
					End If
					
					If PeriodFound Then
						
						' Pe is the period found for this row. It is reused across rows, so its
						' values hold only when FindSalePeriod has just filled it or no calendar
						' is used.
						RPaymentOrderHisto.PeriodStartDate.Value = Pe.StartDate.Value
						RPaymentOrderHisto.PeriodEndDate.Value = Pe.EndDate.Value
						RPaymentOrderHisto.PeriodLabel.Value = Pe.PeriodType_Code.Value
						
						RPaymentOrderHisto.CompanyCode.SQLToVB(RC.rdoColumns("CompanyCode").Value)
						RPaymentOrderHisto.PaymentOrderCode.SQLToVB(RC.rdoColumns("Code").Value)
						' Status comes from the grouped InternalStatus, and NbOperation is the
						' COUNT of orders merged into this row.
						RPaymentOrderHisto.Status = RC.rdoColumns("InternalStatus").Value
						RPaymentOrderHisto.Label.Value = p.Label.Value
						' DisplayOrder is stored so that payment-type grouping can sort by it
						' through the two-digit key built below.
						RPaymentOrderHisto.OrderPaymentType = p.DisplayOrder
						RPaymentOrderHisto.PaymentTypeCode.SQLToVB(RC.rdoColumns("PaymentTypeCode").Value)
						RPaymentOrderHisto.NbOperation = RC.rdoColumns("NbOperation").Value
						RPaymentOrderHisto.Amount.Value = RC.rdoColumns("Amount").Value
						RPaymentOrderHisto.Difference.Value = RC.rdoColumns("Difference").Value
						' Only currencies other than the main currency and the euro get a format,
						' alpha code and currency amount. The other currencies keep the record's
						' defaults.
						If TrimObj(RC.rdoColumns("currencyCode").Value) <> GDataGDGlobal_definst.GD.MainCurrency.Code.Value And TrimObj(RC.rdoColumns("currencyCode").Value) <> GDataGDGlobal_definst.GD.EuroCurrency.Code.Value Then
							cur = GBasicGBGlobal_definst.GB.FindColItem(Currencies, TrimObj(RC.rdoColumns("CurrencyCode").Value))
							If Not cur Is Nothing Then
								RPaymentOrderHisto.CurrencyFormat.Value = cur.CFormat.Value
								RPaymentOrderHisto.CurrencyCodeAlpha.Value = cur.CodeAlpha.Value
								RPaymentOrderHisto.CurrencyAmount.Value = RC.rdoColumns("CurrencyAmount").Value
							End If
						End If
						' The converted Amount overwrites Make. A failed conversion to the second
						' currency therefore stops reading, and Make returns False.
						If Not GDataGDGlobal_definst.GD.SecondCurrency Is Nothing Then
							Make = GDataGDGlobal_definst.GD.MainCurrency.Convert(RPaymentOrderHisto.Amount.Value, GDataGDGlobal_definst.GD.SecondCurrency, RecAmount)
							If Make Then
								RPaymentOrderHisto.EuroAmount.Value = RecAmount
							End If
						End If
						
						' Without DetailGroup, Col1 to Col6 are left unset and only the totals
						' fields are written.
						If DetailGroup Then
							' The odd columns receive the value the report groups and sorts on,
							' and the even columns receive the text shown. LabelKey is cleared for
							' every criterion except contract customer; the payment-type and
							' currency cases leave it unchanged because their label lookups do not
							' use it.
							Select Case grp1
								Case EPaymentHistoGrpCriteria.EPHGCPaymentDate
									DFrom.Value = RC.rdoColumns("PaymentDate").Value
									RPaymentOrderHisto.Col1.Value = DFrom.DateFormatStringRevDB
									LabelKey.Value = ""
								Case EPaymentHistoGrpCriteria.EPHGCClientCode
									RPaymentOrderHisto.Col1.SQLToVB(RC.rdoColumns("ClientCode").Value)
									LabelKey.Value = ""
								Case EPaymentHistoGrpCriteria.EPHGCClientName
									RPaymentOrderHisto.Col1.SQLToVB(RC.rdoColumns("Name").Value)
									LabelKey.Value = ""
								Case EPaymentHistoGrpCriteria.EPHGCClientSurname
									RPaymentOrderHisto.Col1.SQLToVB(RC.rdoColumns("Surname").Value)
									LabelKey.Value = ""
								Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
									RPaymentOrderHisto.Col1.SQLToVB(TrimObj(RC.rdoColumns("Name").Value) & " " & TrimObj(RC.rdoColumns("Surname").Value))
									LabelKey.Value = ""
								Case EPaymentHistoGrpCriteria.EPHGCClientType
									RPaymentOrderHisto.Col1.SQLToVB(RC.rdoColumns("ClientType").Value)
									LabelKey.Value = ""
								Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
									RPaymentOrderHisto.Col1.SQLToVB(TrimObj(RC.rdoColumns("ClientCode").Value) & " " & TrimObj(RC.rdoColumns("Name").Value) & " " & TrimObj(RC.rdoColumns("Surname").Value))
									LabelKey.Value = ""
								Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
									RPaymentOrderHisto.Col1.SQLToVB(RC.rdoColumns("ContractCustomer_Code").Value)
									' The key is the trimmed company code followed directly by the
									' contract-customer code, with no separator. It must be built
									' the same way as the keys MakeColLabel stores in Col2.
									LabelKey.Value = TrimObj(RC.rdoColumns("CompanyCode").Value) & RPaymentOrderHisto.Col1.Value
								Case EPaymentHistoGrpCriteria.EPHGCPaymentOrderCode
									RPaymentOrderHisto.Col1.SQLToVB(RC.rdoColumns("Code").Value)
									LabelKey.Value = ""
								Case EPaymentHistoGrpCriteria.EPHGCPaymentType
									' The key is DisplayOrder padded to two digits so it sorts as
									' text. Example: 3 gives "03", 12 gives "012" and then "12",
									' and 123 keeps only "23".
									RPaymentOrderHisto.Col1.Value = Right("0" & CStr(RPaymentOrderHisto.OrderPaymentType), 2)
								Case EPaymentHistoGrpCriteria.EPHGCCurrency
									RPaymentOrderHisto.Col1.Value = TrimObj(RC.rdoColumns("CurrencyCode").Value)
								Case EPaymentHistoGrpCriteria.EPHGCEndValidityDate
									DFrom.Value = RC.rdoColumns("EndValidityDate").Value
									RPaymentOrderHisto.Col1.Value = DFrom.DateFormatStringRevDB
									LabelKey.Value = ""
								Case EPaymentHistoGrpCriteria.EPHGCEncashDate
									DFrom.Value = RC.rdoColumns("EncashDate").Value
									RPaymentOrderHisto.Col1.Value = DFrom.DateFormatStringRevDB
									LabelKey.Value = ""
							End Select
							' This second Select depends on the first one: the date cases reuse
							' the date just stored in DFrom, and the contract-customer case reuses
							' LabelKey. Swapping the two blocks would show the previous row's
							' values.
							Select Case grp1
								Case EPaymentHistoGrpCriteria.EPHGCPaymentDate, EPaymentHistoGrpCriteria.EPHGCEndValidityDate, EPaymentHistoGrpCriteria.EPHGCEncashDate
									RPaymentOrderHisto.Col2.Value = DFrom.DateFormatString
								Case EPaymentHistoGrpCriteria.EPHGCPaymentType
									RPaymentOrderHisto.Col2.Value = RPaymentOrderHisto.Label.Value
								Case EPaymentHistoGrpCriteria.EPHGCCurrency
									cur = GBasicGBGlobal_definst.GB.FindColItem(Currencies, TrimObj(RC.rdoColumns("CurrencyCode").Value))
									If Not cur Is Nothing Then
										RPaymentOrderHisto.Col2.Value = cur.Label.Value
									End If
								Case Else
									' Every criterion not handled above takes its label from Col2
									' through the key set by the first Select.
									RPaymentOrderHisto.Col2.Value = FindStringValue(Col2, LabelKey.Value)
							End Select
							' Same scheme as level one, writing to Col3 and Col4 and looking up
							' labels in Col4.
							If NbGrp >= 2 Then
								Select Case grp2
									Case EPaymentHistoGrpCriteria.EPHGCPaymentDate
										DFrom.Value = RC.rdoColumns("PaymentDate").Value
										RPaymentOrderHisto.Col3.Value = DFrom.DateFormatStringRevDB
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCClientCode
										RPaymentOrderHisto.Col3.SQLToVB(RC.rdoColumns("ClientCode").Value)
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCClientName
										RPaymentOrderHisto.Col3.SQLToVB(RC.rdoColumns("Name").Value)
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCClientSurname
										RPaymentOrderHisto.Col3.SQLToVB(RC.rdoColumns("Surname").Value)
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
										RPaymentOrderHisto.Col3.SQLToVB(TrimObj(RC.rdoColumns("Name").Value) & " " & TrimObj(RC.rdoColumns("Surname").Value))
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCClientType
										RPaymentOrderHisto.Col3.SQLToVB(RC.rdoColumns("ClientType").Value)
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
										RPaymentOrderHisto.Col3.SQLToVB(TrimObj(RC.rdoColumns("ClientCode").Value) & " " & TrimObj(RC.rdoColumns("Name").Value) & " " & TrimObj(RC.rdoColumns("Surname").Value))
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
										RPaymentOrderHisto.Col3.SQLToVB(RC.rdoColumns("ContractCustomer_Code").Value)
										' The key is built as for level one but must match the
										' keys stored in Col4.
										LabelKey.Value = TrimObj(RC.rdoColumns("CompanyCode").Value) & RPaymentOrderHisto.Col3.Value
									Case EPaymentHistoGrpCriteria.EPHGCPaymentOrderCode
										RPaymentOrderHisto.Col3.SQLToVB(RC.rdoColumns("Code").Value)
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCPaymentType
										RPaymentOrderHisto.Col3.Value = Right("0" & CStr(RPaymentOrderHisto.OrderPaymentType), 2)
									Case EPaymentHistoGrpCriteria.EPHGCCurrency
										RPaymentOrderHisto.Col3.Value = TrimObj(RC.rdoColumns("CurrencyCode").Value)
									Case EPaymentHistoGrpCriteria.EPHGCEndValidityDate
										DFrom.Value = RC.rdoColumns("EndValidityDate").Value
										RPaymentOrderHisto.Col3.Value = DFrom.DateFormatStringRevDB
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCEncashDate
										DFrom.Value = RC.rdoColumns("EncashDate").Value
										RPaymentOrderHisto.Col3.Value = DFrom.DateFormatStringRevDB
										LabelKey.Value = ""
								End Select
								Select Case grp2
									Case EPaymentHistoGrpCriteria.EPHGCPaymentDate, EPaymentHistoGrpCriteria.EPHGCEndValidityDate, EPaymentHistoGrpCriteria.EPHGCEncashDate
										RPaymentOrderHisto.Col4.Value = DFrom.DateFormatString
									Case EPaymentHistoGrpCriteria.EPHGCPaymentType
										RPaymentOrderHisto.Col4.Value = RPaymentOrderHisto.Label.Value
									Case EPaymentHistoGrpCriteria.EPHGCCurrency
										cur = GBasicGBGlobal_definst.GB.FindColItem(Currencies, TrimObj(RC.rdoColumns("CurrencyCode").Value))
										If Not cur Is Nothing Then
											RPaymentOrderHisto.Col4.Value = cur.Label.Value
										End If
									Case Else
										RPaymentOrderHisto.Col4.Value = FindStringValue(Col4, LabelKey.Value)
								End Select
							End If
							' Same scheme for level three, writing to Col5 and Col6 and looking up
							' labels in Col6.
							If NbGrp >= 3 Then
								Select Case grp3
									Case EPaymentHistoGrpCriteria.EPHGCPaymentDate
										DFrom.Value = RC.rdoColumns("PaymentDate").Value
										RPaymentOrderHisto.Col5.Value = DFrom.DateFormatStringRevDB
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCClientCode
										RPaymentOrderHisto.Col5.SQLToVB(RC.rdoColumns("ClientCode").Value)
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCClientName
										RPaymentOrderHisto.Col5.SQLToVB(RC.rdoColumns("Name").Value)
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCClientSurname
										RPaymentOrderHisto.Col5.SQLToVB(RC.rdoColumns("Surname").Value)
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
										RPaymentOrderHisto.Col5.SQLToVB(TrimObj(RC.rdoColumns("Name").Value) & " " & TrimObj(RC.rdoColumns("Surname").Value))
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCClientType
										RPaymentOrderHisto.Col5.SQLToVB(RC.rdoColumns("ClientType").Value)
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
										RPaymentOrderHisto.Col5.SQLToVB(TrimObj(RC.rdoColumns("ClientCode").Value) & " " & TrimObj(RC.rdoColumns("Name").Value) & " " & TrimObj(RC.rdoColumns("Surname").Value))
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
										RPaymentOrderHisto.Col5.SQLToVB(RC.rdoColumns("ContractCustomer_Code").Value)
										LabelKey.Value = TrimObj(RC.rdoColumns("CompanyCode").Value) & RPaymentOrderHisto.Col5.Value
									Case EPaymentHistoGrpCriteria.EPHGCPaymentOrderCode
										RPaymentOrderHisto.Col5.SQLToVB(RC.rdoColumns("Code").Value)
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCPaymentType
										RPaymentOrderHisto.Col5.Value = Right("0" & CStr(RPaymentOrderHisto.OrderPaymentType), 2)
									Case EPaymentHistoGrpCriteria.EPHGCCurrency
										RPaymentOrderHisto.Col5.Value = TrimObj(RC.rdoColumns("CurrencyCode").Value)
									Case EPaymentHistoGrpCriteria.EPHGCEndValidityDate
										DFrom.Value = RC.rdoColumns("EndValidityDate").Value
										RPaymentOrderHisto.Col5.Value = DFrom.DateFormatStringRevDB
										LabelKey.Value = ""
									Case EPaymentHistoGrpCriteria.EPHGCEncashDate
										DFrom.Value = RC.rdoColumns("EncashDate").Value
										RPaymentOrderHisto.Col5.Value = DFrom.DateFormatStringRevDB
										LabelKey.Value = ""
								End Select
								
								Select Case grp3
									Case EPaymentHistoGrpCriteria.EPHGCPaymentDate, EPaymentHistoGrpCriteria.EPHGCEndValidityDate, EPaymentHistoGrpCriteria.EPHGCEncashDate
										RPaymentOrderHisto.Col6.Value = DFrom.DateFormatString
									Case EPaymentHistoGrpCriteria.EPHGCPaymentType
										RPaymentOrderHisto.Col6.Value = RPaymentOrderHisto.Label.Value
									Case EPaymentHistoGrpCriteria.EPHGCCurrency
										cur = GBasicGBGlobal_definst.GB.FindColItem(Currencies, TrimObj(RC.rdoColumns("CurrencyCode").Value))
										If Not cur Is Nothing Then
											RPaymentOrderHisto.Col6.Value = cur.Label.Value
										End If
									Case Else
										RPaymentOrderHisto.Col6.Value = FindStringValue(Col6, LabelKey.Value)
								End Select
							End If
						End If
						
						' A failed insert sets Make to False, which ends the loop and makes Make
						' return False.
						Make = RPaymentOrderHisto.AddNew(True)
						
						If Make Then
							' Res counts only inserted rows, and the status bar is refreshed at
							' every 50th one, for example at 50 and 100.
							Res = Res + 1
							If Res Mod 50 = 0 Then
								StatusBar.State(1, MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.EStbBuildingInfo) & " (" & CStr(Res) & ")")
							End If
						End If
					End If
				End If
				' The cursor advances only after a successful row, so the While test ends the loop
				' right after any failure.
				If Make Then
					RC.MoveNext()
				End If
			End While
		End If
		
		' Reached whether or not rows were read. The early jumps to Quit skip it.
		If Not RC Is Nothing Then
			RC.Close()
		End If
		GBasicGBGlobal_definst.GB.FSystem.Sleep(500)
		
' Make returns whatever value it held at the jump or at the end of the loop.
Quit: 
		
	End Function
	
	''' <summary>
	''' Returns the extra SELECT columns for each active grouping level, in level order, each text
	''' starting with a comma. Payment date, payment type and currency add nothing because queryHead
	''' already selects those columns. The aliases ClientCode, EndValidityDate and EncashDate are
	''' the names Make reads back. Example with NbGrp = 2, grp1 = ClientCode, grp2 =
	''' ContractCustomer and forUnion False: ", C.Code AS ClientCode, C.ContractCustomer_Code", with
	''' NeedUnion set to True.
	''' </summary>
	Private Function Regroup(ByVal NbGrp As Short, ByVal grp1 As EPaymentHistoGrpCriteria, ByVal grp2 As EPaymentHistoGrpCriteria, ByVal grp3 As EPaymentHistoGrpCriteria, ByRef NeedUnion As Boolean, ByVal forUnion As Boolean) As String
		
		Dim rdoQuery2 As String
		
		rdoQuery2 = ""
		Select Case grp1
			Case EPaymentHistoGrpCriteria.EPHGCClientCode
				rdoQuery2 = rdoQuery2 & ", C.Code AS ClientCode"
			Case EPaymentHistoGrpCriteria.EPHGCClientName
				rdoQuery2 = rdoQuery2 & ", C.Name"
			Case EPaymentHistoGrpCriteria.EPHGCClientSurname
				rdoQuery2 = rdoQuery2 & ", C.Surname"
			Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
				rdoQuery2 = rdoQuery2 & ", C.Name, C.Surname"
			Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
				rdoQuery2 = rdoQuery2 & ", C.Code AS ClientCode, C.Name, C.Surname"
			Case EPaymentHistoGrpCriteria.EPHGCClientType
				rdoQuery2 = rdoQuery2 & ", C.ClientType"
			' forUnion selects the order's own contract customer for the contract-customer
			' branches, and the client's one otherwise. Both read back as ContractCustomer_Code.
			' Only the non-union call sets NeedUnion, so the second call leaves haveCC unchanged.
			Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
				If forUnion Then
					rdoQuery2 = rdoQuery2 & ", P.ContractCustomer_Code"
				Else
					rdoQuery2 = rdoQuery2 & ", C.ContractCustomer_Code"
					NeedUnion = True
				End If
			Case EPaymentHistoGrpCriteria.EPHGCPaymentOrderCode
				rdoQuery2 = rdoQuery2 & ", P.Code"
			Case EPaymentHistoGrpCriteria.EPHGCEndValidityDate
				rdoQuery2 = rdoQuery2 & ",P.EndValidityDate AS EndValidityDate"
			Case EPaymentHistoGrpCriteria.EPHGCEncashDate
				' EncashDate is selected already formatted by GFormatDate with DATEFORM. RegroupBy
				' groups by the same expression so the selected value is a grouped one.
				rdoQuery2 = rdoQuery2 & "," & GBasicGBGlobal_definst.GB.SQLConverter.GFormatDate(GGCLientGGCGlobal_definst.GGC.BaseType, "P.EncashDate", DATEFORM) & " AS EncashDate"
		End Select
		If NbGrp >= 2 Then
			Select Case grp2
				Case EPaymentHistoGrpCriteria.EPHGCClientCode
					rdoQuery2 = rdoQuery2 & ", C.Code AS ClientCode"
				Case EPaymentHistoGrpCriteria.EPHGCClientName
					rdoQuery2 = rdoQuery2 & ", C.Name"
				Case EPaymentHistoGrpCriteria.EPHGCClientSurname
					rdoQuery2 = rdoQuery2 & ", C.Surname"
				Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
					rdoQuery2 = rdoQuery2 & ", C.Name, C.Surname"
				Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
					rdoQuery2 = rdoQuery2 & ", C.Code AS ClientCode, C.Name, C.Surname"
				Case EPaymentHistoGrpCriteria.EPHGCClientType
					rdoQuery2 = rdoQuery2 & ", C.ClientType"
				Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
					If forUnion Then
						rdoQuery2 = rdoQuery2 & ", P.ContractCustomer_Code"
					Else
						rdoQuery2 = rdoQuery2 & ", C.ContractCustomer_Code"
						NeedUnion = True
					End If
				Case EPaymentHistoGrpCriteria.EPHGCPaymentOrderCode
					rdoQuery2 = rdoQuery2 & ", P.Code"
				Case EPaymentHistoGrpCriteria.EPHGCEndValidityDate
					rdoQuery2 = rdoQuery2 & ",P.EndValidityDate AS EndValidityDate"
				Case EPaymentHistoGrpCriteria.EPHGCEncashDate
					rdoQuery2 = rdoQuery2 & "," & GBasicGBGlobal_definst.GB.SQLConverter.GFormatDate(GGCLientGGCGlobal_definst.GGC.BaseType, "P.EncashDate", DATEFORM) & " AS EncashDate"
			End Select
		End If
		If NbGrp >= 3 Then
			Select Case grp3
				Case EPaymentHistoGrpCriteria.EPHGCClientCode
					rdoQuery2 = rdoQuery2 & ", C.Code AS ClientCode"
				Case EPaymentHistoGrpCriteria.EPHGCClientName
					rdoQuery2 = rdoQuery2 & ", C.Name"
				Case EPaymentHistoGrpCriteria.EPHGCClientSurname
					rdoQuery2 = rdoQuery2 & ", C.Surname"
				Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
					rdoQuery2 = rdoQuery2 & ", C.Name, C.Surname"
				Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
					rdoQuery2 = rdoQuery2 & ", C.Code AS ClientCode, C.Name, C.Surname"
				Case EPaymentHistoGrpCriteria.EPHGCClientType
					rdoQuery2 = rdoQuery2 & ", C.ClientType"
				Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
					If forUnion Then
						rdoQuery2 = rdoQuery2 & ", P.ContractCustomer_Code"
					Else
						rdoQuery2 = rdoQuery2 & ", C.ContractCustomer_Code"
						NeedUnion = True
					End If
				Case EPaymentHistoGrpCriteria.EPHGCPaymentOrderCode
					rdoQuery2 = rdoQuery2 & ", P.Code"
				Case EPaymentHistoGrpCriteria.EPHGCEndValidityDate
					rdoQuery2 = rdoQuery2 & ",P.EndValidityDate AS EndValidityDate"
				Case EPaymentHistoGrpCriteria.EPHGCEncashDate
					rdoQuery2 = rdoQuery2 & "," & GBasicGBGlobal_definst.GB.SQLConverter.GFormatDate(GGCLientGGCGlobal_definst.GGC.BaseType, "P.EncashDate", DATEFORM) & " AS EncashDate"
			End Select
		End If
		Regroup = rdoQuery2
	End Function
	
	''' <summary>
	''' Returns the GROUP BY columns matching Regroup for the same arguments, without aliases. The
	''' levels must list exactly the non-aggregate columns Regroup selects. The example from Regroup
	''' gives ", C.Code, C.ContractCustomer_Code".
	''' </summary>
	Private Function RegroupBy(ByVal NbGrp As Short, ByVal grp1 As EPaymentHistoGrpCriteria, ByVal grp2 As EPaymentHistoGrpCriteria, ByVal grp3 As EPaymentHistoGrpCriteria, ByVal forUnion As Boolean) As String
		
		Dim rdoQuery2 As String
		
		rdoQuery2 = ""
		Select Case grp1
			Case EPaymentHistoGrpCriteria.EPHGCClientCode
				rdoQuery2 = rdoQuery2 & ", C.Code"
			Case EPaymentHistoGrpCriteria.EPHGCClientName
				rdoQuery2 = rdoQuery2 & ", C.Name"
			Case EPaymentHistoGrpCriteria.EPHGCClientSurname
				rdoQuery2 = rdoQuery2 & ", C.Surname"
			Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
				rdoQuery2 = rdoQuery2 & ", C.Name, C.Surname"
			Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
				rdoQuery2 = rdoQuery2 & ", C.Code, C.Name, C.Surname"
			Case EPaymentHistoGrpCriteria.EPHGCClientType
				rdoQuery2 = rdoQuery2 & ", C.ClientType"
			Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
				If forUnion Then
					rdoQuery2 = rdoQuery2 & ", P.ContractCustomer_Code"
				Else
					rdoQuery2 = rdoQuery2 & ", C.ContractCustomer_Code"
				End If
			Case EPaymentHistoGrpCriteria.EPHGCPaymentOrderCode
				rdoQuery2 = rdoQuery2 & ", P.Code"
			Case EPaymentHistoGrpCriteria.EPHGCEndValidityDate
				rdoQuery2 = rdoQuery2 & ",P.EndValidityDate"
			Case EPaymentHistoGrpCriteria.EPHGCEncashDate
				' Groups by the same formatted expression that Regroup selects, so the database
				' accepts the selected EncashDate column.
				rdoQuery2 = rdoQuery2 & "," & GBasicGBGlobal_definst.GB.SQLConverter.GFormatDate(GGCLientGGCGlobal_definst.GGC.BaseType, "P.EncashDate", DATEFORM)
		End Select
		If NbGrp >= 2 Then
			Select Case grp2
				Case EPaymentHistoGrpCriteria.EPHGCClientCode
					rdoQuery2 = rdoQuery2 & ", C.Code"
				Case EPaymentHistoGrpCriteria.EPHGCClientName
					rdoQuery2 = rdoQuery2 & ", C.Name"
				Case EPaymentHistoGrpCriteria.EPHGCClientSurname
					rdoQuery2 = rdoQuery2 & ", C.Surname"
				Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
					rdoQuery2 = rdoQuery2 & ", C.Name, C.Surname"
				Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
					rdoQuery2 = rdoQuery2 & ", C.Code, C.Name, C.Surname"
				Case EPaymentHistoGrpCriteria.EPHGCClientType
					rdoQuery2 = rdoQuery2 & ", C.ClientType"
				Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
					If forUnion Then
						rdoQuery2 = rdoQuery2 & ", P.ContractCustomer_Code"
					Else
						rdoQuery2 = rdoQuery2 & ", C.ContractCustomer_Code"
					End If
				Case EPaymentHistoGrpCriteria.EPHGCPaymentOrderCode
					rdoQuery2 = rdoQuery2 & ", P.Code"
				Case EPaymentHistoGrpCriteria.EPHGCEndValidityDate
					rdoQuery2 = rdoQuery2 & ",P.EndValidityDate"
				Case EPaymentHistoGrpCriteria.EPHGCEncashDate
					rdoQuery2 = rdoQuery2 & "," & GBasicGBGlobal_definst.GB.SQLConverter.GFormatDate(GGCLientGGCGlobal_definst.GGC.BaseType, "P.EncashDate", DATEFORM)
			End Select
		End If
		If NbGrp >= 3 Then
			Select Case grp3
				Case EPaymentHistoGrpCriteria.EPHGCClientCode
					rdoQuery2 = rdoQuery2 & ", C.Code"
				Case EPaymentHistoGrpCriteria.EPHGCClientName
					rdoQuery2 = rdoQuery2 & ", C.Name"
				Case EPaymentHistoGrpCriteria.EPHGCClientSurname
					rdoQuery2 = rdoQuery2 & ", C.Surname"
				Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
					rdoQuery2 = rdoQuery2 & ", C.Name, C.Surname"
				Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
					rdoQuery2 = rdoQuery2 & ", C.Code, C.Name, C.Surname"
				Case EPaymentHistoGrpCriteria.EPHGCClientType
					rdoQuery2 = rdoQuery2 & ", C.ClientType"
				Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
					If forUnion Then
						rdoQuery2 = rdoQuery2 & ", P.ContractCustomer_Code"
					Else
						rdoQuery2 = rdoQuery2 & ", C.ContractCustomer_Code"
					End If
				Case EPaymentHistoGrpCriteria.EPHGCPaymentOrderCode
					rdoQuery2 = rdoQuery2 & ", P.Code"
				Case EPaymentHistoGrpCriteria.EPHGCEndValidityDate
					rdoQuery2 = rdoQuery2 & ",P.EndValidityDate"
				Case EPaymentHistoGrpCriteria.EPHGCEncashDate
					rdoQuery2 = rdoQuery2 & "," & GBasicGBGlobal_definst.GB.SQLConverter.GFormatDate(GGCLientGGCGlobal_definst.GGC.BaseType, "P.EncashDate", DATEFORM)
			End Select
		End If
		RegroupBy = rdoQuery2
	End Function
	
	''' <summary>
	''' Resets the shared report object and fills formula slots 0 to 4 and the filter lines. Edit
	''' writes slot 5 onward after this call and does not reset.
	''' </summary>
	Public Sub Header(ByRef Company As GData.GCompany, ByRef companys As String, ByRef Codes As GCollectionGCriteria, ByRef Names As GCollectionGCriteria, ByRef Surnames As GCollectionGCriteria, ByRef Types As GCollectionGCriteria, ByRef Status As GCollectionGCriteria, ByRef Payments As GCollectionGCriteria, ByRef CCs As GCollectionGCriteria, ByRef DateDeb As GBDate, ByRef DateEnd As GBDate, ByRef calendarcode As GBString)
		
		' The reset clears anything left from an earlier report before these slots are written.
		GRCI.CR.Reset()
		' Each formula is written as Name='text', and values are passed through VBtoCR before
		' being put inside the quotes. The print line joins the edit label, the current date and
		' time, and the active season label.
		GRCI.CR.FFormulas(0) = "FRHNow='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentOrderHisto, ELabelHeader.ELEdit)) & " " & CStr(Now) & " - " & GBasicGBGlobal_definst.GB.VBtoCR(GBasicGBGlobal_definst.GB.ActiveSeasonLabel) & "'"
		GRCI.CR.FFormulas(1) = "FRHEditComp='" & Company.Name.VBtoCR & " (" & Company.Code.VBtoCR & ")'"
		GRCI.CR.FFormulas(2) = "FRHCompany='" & MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentOrderHisto, ELabelHeader.ELHCompany) & " " & GBasicGBGlobal_definst.GB.VBtoCR(companys) & "'"
		' With a calendar, slot 3 shows the calendar code instead of the begin date, and slot 4 is
		' set to an empty string.
		If calendarcode Is Nothing Then
			GRCI.CR.FFormulas(3) = "FRHBeginDate='" & GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentOrderHisto, ELabelHeader.ELBeginDate), TABUD) & ": " & DateDeb.DateFormatString & "'"
			GRCI.CR.FFormulas(4) = "FRHEndDate='" & GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentOrderHisto, ELabelHeader.ELEndDate), TABUF) & ": " & DateEnd.DateFormatString & "'"
		Else
			GRCI.CR.FFormulas(3) = "FRHBeginDate='" & GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentOrderHisto, ELabelHeader.ELCalendar), TABUD) & ": " & calendarcode.Value & "'"
			GRCI.CR.FFormulas(4) = ""
		End If
		
		' The filter lines are cleared first, and then one line is built per criteria collection,
		' each labelled with text padded to TABU.
		ClearReportFilter()
		MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentOrderHisto, ELabelHeader.ELHClientCode), TABU) & ": ", Codes)
		MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentOrderHisto, ELabelHeader.ELHName), TABU) & ": ", Names)
		MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentOrderHisto, ELabelHeader.ELHSurname), TABU) & ": ", Surnames)
		MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentOrderHisto, ELabelHeader.ELHType), TABU) & ": ", Types)
		MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentOrderHisto, ELabelHeader.ELHStatus), TABU) & ": ", Status)
		MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentOrderHisto, ELabelHeader.ELHPayment), TABU) & ": ", Payments)
		MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDHeaderPaymentOrderHisto, ELabelHeader.ELHContractCustomer), TABU) & ": ", CCs)
		
	End Sub
	
	''' <summary>
	''' Sets the title, the column labels, the currency formats and the grouping flags, then chooses
	''' the report file and starts it. It must follow Header, whose slots 0 to 4 it keeps, and it
	''' uses the same grouping arguments as Make so the flags match the data.
	''' </summary>
	Public Sub Edit(ByRef destination As GReportViewer.DestinationEnum, ByRef grp1 As EPaymentHistoGrpCriteria, ByRef grp2 As EPaymentHistoGrpCriteria, ByRef grp3 As EPaymentHistoGrpCriteria, ByRef NbGrp As Short, ByRef Detail As Boolean, ByRef DetailGroup As Boolean, ByRef RTitle As GBString, ByRef calendarcode As GBString)
		
		Dim bfound As Boolean
		Dim res As Short
		Dim Tmp As String = ""
		
		bfound = True
		
		' A non-empty RTitle is used as is. Otherwise, with DetailGroup, the title is built from
		' the first level's wording plus the second and third levels' "2" wording, separated by
		' spaces. Without DetailGroup the simple title is used.
		If RTitle.Value = "" Then
			If DetailGroup Then
				Select Case grp1
					Case EPaymentHistoGrpCriteria.EPHGCPaymentDate
						GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitlePaymentDate)
					Case EPaymentHistoGrpCriteria.EPHGCClientCode
						GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleClient)
					Case EPaymentHistoGrpCriteria.EPHGCClientName
						GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleName)
					Case EPaymentHistoGrpCriteria.EPHGCClientSurname
						GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleSurname)
					Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
						GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleNameSurname)
					Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
						GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleClientNameSurname)
					Case EPaymentHistoGrpCriteria.EPHGCClientType
						GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleClientType)
					Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
						GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleContractcustomer)
					Case EPaymentHistoGrpCriteria.EPHGCPaymentOrderCode
						GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitlePaymentOrderCode)
					Case EPaymentHistoGrpCriteria.EPHGCPaymentType
						GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitlePaymentType)
					Case EPaymentHistoGrpCriteria.EPHGCCurrency
						GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleCurrency)
					Case EPaymentHistoGrpCriteria.EPHGCEndValidityDate
						GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleEndValidityDate)
					Case EPaymentHistoGrpCriteria.EPHGCEncashDate
						GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleEncashDate)
				End Select
				If NbGrp >= 2 Then
					Select Case grp2
						Case EPaymentHistoGrpCriteria.EPHGCPaymentDate
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitlePaymentDate2)
						Case EPaymentHistoGrpCriteria.EPHGCClientCode
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleClient2)
						Case EPaymentHistoGrpCriteria.EPHGCClientName
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleName2)
						Case EPaymentHistoGrpCriteria.EPHGCClientSurname
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleSurname2)
						Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleNameSurname2)
						Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleClientNameSurname2)
						Case EPaymentHistoGrpCriteria.EPHGCClientType
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleClientType2)
						Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleContractcustomer2)
						Case EPaymentHistoGrpCriteria.EPHGCPaymentOrderCode
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitlePaymentOrderCode2)
						Case EPaymentHistoGrpCriteria.EPHGCPaymentType
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitlePaymentType2)
						Case EPaymentHistoGrpCriteria.EPHGCCurrency
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleCurrency2)
						Case EPaymentHistoGrpCriteria.EPHGCEndValidityDate
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleEndValidityDate2)
						Case EPaymentHistoGrpCriteria.EPHGCEncashDate
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleEncashDate2)
					End Select
				End If
				If NbGrp >= 3 Then
					Select Case grp3
						Case EPaymentHistoGrpCriteria.EPHGCPaymentDate
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitlePaymentDate2)
						Case EPaymentHistoGrpCriteria.EPHGCClientCode
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleClient2)
						Case EPaymentHistoGrpCriteria.EPHGCClientName
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleName2)
						Case EPaymentHistoGrpCriteria.EPHGCClientSurname
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleSurname2)
						Case EPaymentHistoGrpCriteria.EPHGCClientNameSurname
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleNameSurname2)
						Case EPaymentHistoGrpCriteria.EPHGCClientCodeNameSurname
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleClientNameSurname2)
						Case EPaymentHistoGrpCriteria.EPHGCClientType
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleClientType2)
						Case EPaymentHistoGrpCriteria.EPHGCContractCustomer
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleContractcustomer2)
						Case EPaymentHistoGrpCriteria.EPHGCPaymentOrderCode
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitlePaymentOrderCode2)
						Case EPaymentHistoGrpCriteria.EPHGCPaymentType
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitlePaymentType2)
						Case EPaymentHistoGrpCriteria.EPHGCCurrency
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleCurrency2)
						Case EPaymentHistoGrpCriteria.EPHGCEndValidityDate
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleEndValidityDate2)
						Case EPaymentHistoGrpCriteria.EPHGCEncashDate
							GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleEncashDate2)
					End Select
				End If
				' Detail adds one more suffix only to the built title, never to RTitle or to the
				' simple title.
				If Detail Then
					GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleDetail)
				End If
			Else
				GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTitleSimple)
			End If
		Else
			GRCI.CR.ReportTitle = RTitle.Value
		End If
		GRCI.CR.WindowTitle = GRCI.CR.ReportTitle
		
		' res starts at 5, just after Header's five slots, so the formulas here run from slot 5 to
		' slot 32.
		res = 5
		GRCI.CR.FFormulas(res + 0) = "FGH1NbOperation='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELNbOperation)) & "'"
		GRCI.CR.FFormulas(res + 1) = "FGH1Amount='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELAmount)) & "'"
		GRCI.CR.FFormulas(res + 2) = "FGH1Payment='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELPayment)) & "'"
		GRCI.CR.FFormulas(res + 3) = "FGH1AmountCurrency='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELAmountCurrency)) & "'"
		GRCI.CR.FFormulas(res + 4) = "FGH1Difference='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELDifference)) & "'"
		GRCI.CR.FFormulas(res + 5) = "FGF1Total='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELTotal)) & "'"
		GRCI.CR.FFormulas(res + 6) = "FRFGeneral='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELGeneral)) & "'"
		' A space is added next to the currency symbol when WithBlank is set: after the symbol if
		' it comes first, before it otherwise. Example: code "ABC" gives "ABC " or " ABC".
		Tmp = GDataGDGlobal_definst.GD.MainCurrency.CodeAlpha.VBtoCR
		If GDataGDGlobal_definst.GD.MainCurrency.WithBlank.Value Then
			If GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value Then
				Tmp = Tmp & " "
			Else
				Tmp = " " & Tmp
			End If
		End If
		GRCI.CR.FFormulas(res + 7) = "FCodeAlpha='" & Tmp & "'"
		GRCI.CR.FFormulas(res + 8) = "FFormat='" & GDataGDGlobal_definst.GD.MainCurrency.CFormat.VBtoCR & "'"
		' Slots res+9 to res+11 are written only when a second currency exists; otherwise they
		' keep their state from the reset in Header.
		If Not GDataGDGlobal_definst.GD.SecondCurrency Is Nothing Then
			GRCI.CR.FFormulas(res + 9) = "FCodeAlphaSecond=' " & GDataGDGlobal_definst.GD.SecondCurrency.CodeAlpha.VBtoCR & "'"
			GRCI.CR.FFormulas(res + 10) = "FFormatSecond='" & GDataGDGlobal_definst.GD.SecondCurrency.CFormat.VBtoCR & "'"
			GRCI.CR.FFormulas(res + 11) = "FGH1AmountSecond='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELAmountSecond) & " " & GDataGDGlobal_definst.GD.SecondCurrency.Label.Value) & "'"
		End If
		' A level counts as a date if it is the accounting, payment, end-validity or encash date.
		' grp2 and grp3 are tested even when NbGrp is lower.
		GRCI.CR.FFormulas(res + 12) = IIf((grp1 = EPaymentHistoGrpCriteria.EPHGCAccountingDate Or grp1 = EPaymentHistoGrpCriteria.EPHGCPaymentDate Or grp1 = EPaymentHistoGrpCriteria.EPHGCEndValidityDate Or grp1 = EPaymentHistoGrpCriteria.EPHGCEncashDate), "FIsDate1='1'", "FIsDate1='0'")
		GRCI.CR.FFormulas(res + 13) = IIf((grp2 = EPaymentHistoGrpCriteria.EPHGCAccountingDate Or grp2 = EPaymentHistoGrpCriteria.EPHGCPaymentDate Or grp2 = EPaymentHistoGrpCriteria.EPHGCEndValidityDate Or grp2 = EPaymentHistoGrpCriteria.EPHGCEncashDate), "FIsDate2='1'", "FIsDate2='0'")
		GRCI.CR.FFormulas(res + 14) = IIf((grp3 = EPaymentHistoGrpCriteria.EPHGCAccountingDate Or grp3 = EPaymentHistoGrpCriteria.EPHGCPaymentDate Or grp3 = EPaymentHistoGrpCriteria.EPHGCEndValidityDate Or grp3 = EPaymentHistoGrpCriteria.EPHGCEncashDate), "FIsDate3='1'", "FIsDate3='0'")
		' Str puts a leading space before a positive number, and Trim removes it. Example: 2 gives
		' " 2" and then "2".
		GRCI.CR.FFormulas(res + 15) = "FNbGrp='" & Trim(Str(NbGrp)) & "'"
		' FSimple is "1" only for a single level grouped by payment type without Detail.
		If NbGrp = 1 And grp1 = EPaymentHistoGrpCriteria.EPHGCPaymentType And (Not Detail) Then
			GRCI.CR.FFormulas(res + 16) = "FSimple='" & "1" & "'"
		Else
			GRCI.CR.FFormulas(res + 16) = "FSimple='" & "0" & "'"
		End If
		' Each payment-type flag depends only on its own level.
		GRCI.CR.FFormulas(res + 17) = IIf(grp1 = EPaymentHistoGrpCriteria.EPHGCPaymentType, "FPaymentType1='1'", "FPaymentType1='0'")
		GRCI.CR.FFormulas(res + 18) = IIf(grp2 = EPaymentHistoGrpCriteria.EPHGCPaymentType, "FPaymentType2='1'", "FPaymentType2='0'")
		GRCI.CR.FFormulas(res + 19) = IIf(grp3 = EPaymentHistoGrpCriteria.EPHGCPaymentType, "FPaymentType3='1'", "FPaymentType3='0'")
		' The currency flags carry downward: once a level groups by currency, that level and every
		' deeper one get "1". Example: grp2 = Currency gives FCurrency1 = 0, FCurrency2 = 1 and
		' FCurrency3 = 1.
		GRCI.CR.FFormulas(res + 20) = IIf(grp1 = EPaymentHistoGrpCriteria.EPHGCCurrency, "FCurrency1='1'", "FCurrency1='0'")
		GRCI.CR.FFormulas(res + 21) = IIf(grp2 = EPaymentHistoGrpCriteria.EPHGCCurrency Or grp1 = EPaymentHistoGrpCriteria.EPHGCCurrency, "FCurrency2='1'", "FCurrency2='0'")
		GRCI.CR.FFormulas(res + 22) = IIf(grp3 = EPaymentHistoGrpCriteria.EPHGCCurrency Or grp2 = EPaymentHistoGrpCriteria.EPHGCCurrency Or grp1 = EPaymentHistoGrpCriteria.EPHGCCurrency, "FCurrency3='1'", "FCurrency3='0'")
		GRCI.CR.FFormulas(res + 23) = "FGH1OperationDate='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.ELOperationDate)) & "'"
		GRCI.CR.FFormulas(res + 24) = "FRFTotalTurnOver='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDPaymentOrderHisto, Label.EFRFTotalTurnOver)) & "'"
		' The parameter is written as name;value;flag, with 1 or 0 as the value following Detail.
		If Detail Then
			GRCI.CR.ParameterFields(0) = "PDetail;1;TRUE"
		Else
			GRCI.CR.ParameterFields(0) = "PDetail;0;TRUE"
		End If
		If Not calendarcode Is Nothing Then
			GRCI.CR.FFormulas(res + 25) = "FCalendarCode='" & calendarcode.Value & "'"
		Else
			GRCI.CR.FFormulas(res + 25) = "FCalendarCode=''"
		End If
		' IIf returns 1 or 0 as an Object, which is concatenated as the digit into the formula
		' text.
		GRCI.CR.FFormulas(res + 26) = "FDetailGroup='" & IIf(DetailGroup, 1, 0) & "'"
		GRCI.CR.FFormulas(res + 27) = "FSymbolPlace='" & IIf(GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value, "Before", "After") & "'"
		' Tmp is reused for the report file name read from the PaymentOrderHisto/Report setting.
		' The currency symbol it held has already been written into FCodeAlpha. The name is joined
		' to G7Path with a backslash.
		bfound = Config.ReadString("PaymentOrderHisto", "Report", "", Tmp, False)
		GRCI.CR.ReportFileName = GBasicGBGlobal_definst.GB.G7Path & "\" & Tmp
		GRCI.CR.Destination = destination
		
		GRCI.CR.WindowState = System.Windows.Forms.FormWindowState.Maximized
		' InitCR and Action come only after every title, formula, parameter, file name,
		' destination and window state has been set.
		GRCI.InitCR()
		GRCI.CR.Action = 1
	End Sub
	
	''' <summary>
	''' Loads every row of TCurrency into Currencies, keyed by the trimmed code, and returns the
	''' query result. On failure nothing is added.
	''' </summary>
	Private Function MakeCurrencies() As Boolean
		
		Dim G As GCurrency
		Dim Res As Boolean
		
		Dim RC As GMDBResultSet = Nothing
		Dim rdoQuery1 As String
		
		rdoQuery1 = "SELECT Code, Label, CodeAlpha, Format"
		rdoQuery1 = rdoQuery1 & " FROM TCurrency"
		
		' The lookup runs through the GD connection, not the GGC connection that Make uses for the
		' report query.
		Res = GDataGDGlobal_definst.GD.ExecuteQueryWithResultNoNbr(rdoQuery1, RC)
		If Res Then
			While Not RC.EOF
				G = New GCurrency
				G.Code.Value = RC.rdoColumns("Code").Value
				G.Label.SQLToVB(RC.rdoColumns("Label"))
				G.CodeAlpha.Value = Trim(RC.rdoColumns("CodeAlpha").Value)
				G.CFormat.Value = Trim(RC.rdoColumns("Format").Value)
				
				' The key is trimmed so it matches the TrimObj codes that Make looks up.
				Currencies.Add(G, Trim(RC.rdoColumns("Code").Value))
				RC.MoveNext()
			End While
		End If
		If Not RC Is Nothing Then
			RC.Close()
		End If
		MakeCurrencies = Res
		
	End Function
	
	''' <summary>
	''' Loads every payment type into Ps, keyed by its code, with its label and display order, and
	''' returns the query result. Make relies on it to find the label and order of each row's
	''' PaymentTypeCode.
	''' </summary>
	Private Function MakePaymentType() As Boolean
		
		Dim Res As Boolean
		Dim Tmp As GPaymentType
		
		Dim RC As GMDBResultSet = Nothing
		Dim rdoQuery1 As String
		
		rdoQuery1 = "SELECT Code, Label, DisplayOrder"
		rdoQuery1 = rdoQuery1 & " FROM PaymentType"
		
		Res = GDataGDGlobal_definst.GD.ExecuteQueryWithResultNoNbr(rdoQuery1, RC)
		If Res Then
			While Not RC.EOF
				Tmp = New GPaymentType
				Tmp.Label.SQLToVB(RC.rdoColumns("Label").Value)
				Tmp.Code.SQLToVB(RC.rdoColumns("Code").Value)
				Tmp.DisplayOrder = RC.rdoColumns("DisplayOrder").Value
				' The key is the code after SQLToVB, and Make looks it up with the trimmed
				' PaymentTypeCode of each row.
				Ps.Add(Tmp, Tmp.Code.Value)
				RC.MoveNext()
			End While
		End If
		If Not RC Is Nothing Then
			RC.Close()
		End If
		MakePaymentType = Res
		
	End Function
End Class
