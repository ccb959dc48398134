' Builds a sales-history report for one company. Make empties the sale-history table and assembles
' a SQL query over client sale operations, filtered by a date range or calendar periods and by
' many criteria. It walks the result and writes one GRSaleHisto record for each row it keeps,
' filling up to three grouping column pairs. The query text comes from MakeWithBadge, MakeWithCard
' or MakeWithoutBadge, chosen by whether badges or cards are involved; each builds a UNION whose
' grouping columns and family joins come from Regroup, RegroupBy and AddFamilyFrom. Header and
' Edit then fill the report engine's formula slots, title, file name and destination from message
' captions and currency settings, and Edit finally runs the report. The instance fields Col2, Col4
' and Col6 carry label lookups from Make into FillData, and Make also sets the report parameter
' PNumBadge, which Edit leaves untouched.
Imports GBasic
Imports GData
Imports GBasic.GDeclaration
Imports GData.GDeclaration
Imports GUI.GReportViewer

''' <summary>
''' The shown methods fit the order Make, Header, Edit. Header writes formula slots 0 to 4, and Edit
''' writes slots 6 upward before calling InitCR and assigning Action, so Header's slots are already
''' set when those last two steps run.
''' </summary>
Public Class GReportSaleHisto

    Const TABU As Short = 22
    ''' <summary>
    ''' TABUP and TABUC are the widths passed to GB.Tabul in Header. TABUC (17) pads every criterion
    ''' caption and the begin-date or calendar caption, and TABUP (8) pads only the end-date
    ''' caption.
    ''' </summary>
    Const TABUP As Short = 8
    Const TABUC As Short = 17
    ''' <summary>
    ''' SQL column expression for the more-info value, spliced verbatim into query text. In each
    ''' query built here it appears only where a ClientSaleMoreInfo table aliased MI is in scope,
    ''' either in the outer FROM list or inside a NOT EXISTS subquery that declares its own MI.
    ''' </summary>
    Private MI_Info As String = "MI.Info"
    ''' <summary>
    ''' Label lookup collections for grouping levels 1, 2 and 3. MakeColLabel fills them in Make,
    ''' and FillData searches them with FindStringValue to turn a code key into a caption. They are
    ''' instance fields, so they persist between calls on the same object, and Col4 or Col6 is only
    ''' refilled when NbGrp reaches 2 or 3.
    ''' </summary>
    Private Col2 As New GCollectionGBString
    Private Col4 As New GCollectionGBString
    Private Col6 As New GCollectionGBString

    ''' <summary>
    ''' Each value is a message index passed to MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, ...). Header uses the raw
    ''' numbers 49 to 62 and 73 to 76 for the same messages, so renumbering this enum would change
    ''' the Header captions too.
    ''' </summary>
    Private Enum Label
        'Titles
        LTitle = 0
        LTitleProd = 1
        LTitleCust = 2
        LTitleProdCust = 3
        LTitleTicket = 4
        LTitleDate = 5
        LTitlePriceGroup = 6
        LTitleContractcustomer = 7
        LTitleVoucher = 8
        LTitleVATRate = 9
        LTitleClientCode = 10
        LTitleClientName = 11
        LTitleClientSurname = 12
        LTitleNumCard = 13
        LTitleClientNameSurname = 14
        LTitleClientCodeNameSurname = 15
        LTitleClientType = 16
        LTitleNumBadge = 17
        ''' <summary>
        ''' Values 18 to 35 repeat the titles 0 to 17 in the same order. Edit uses the first set for
        ''' grouping level 1 and this second set, appended after a space, for levels 2 and 3.
        ''' </summary>
        LTitle2 = 18
        LTitleProd2 = 19
        LTitleCust2 = 20
        LTitleProdCust2 = 21
        LTitleTicket2 = 22
        LTitleDate2 = 23
        LTitlePriceGroup2 = 24
        LTitleContractcustomer2 = 25
        LTitleVoucher2 = 26
        LTitleVATRate2 = 27
        LTitleClientCode2 = 28
        LTitleClientName2 = 29
        LTitleClientSurname2 = 30
        LTitleNumCard2 = 31
        LTitleClientNameSurname2 = 32
        LTitleClientCodeNameSurname2 = 33
        LTitleClientType2 = 34
        LTitleNumBadge2 = 35
        LTitleDetail = 36
        LTitleSimple = 37

        'Edit
        LCompany = 38
        ''' <summary>
        ''' Captions 38 to 48 become the column-heading formulas FGH1Company through
        ''' FGH1PriceGroupCode in Edit; the two euro captions are followed by the second currency's
        ''' label.
        ''' </summary>
        LTicket = 39
        LLabel = 40
        LPrice = 41
        LQuantity = 42
        LAmount = 43
        LTotal = 44
        LGeneral = 45
        LPriceEuro = 46
        LAmountEuro = 47
        LPriceGroup = 48
        ELEdit = 49

        ''' <summary>
        ''' Header captions: 50 prefixes the company list, 51 to 59 and 73 to 76 label the criterion
        ''' lines passed to MakeReportFilter, and 60 to 62 label the date or calendar lines.
        ''' </summary>
        ELHCompany = 50
        ELHCode = 51
        ELHName = 52
        ELHSurname = 53
        ELHType = 54
        ELHCard = 55
        ELHBadge = 56
        ELHTicket = 57
        ELHPG = 58
        ELHCC = 59
        ELBeginDate = 60
        ELEndDate = 61
        ELCalendar = 62
        ELCopyRight = 63
        ''' <summary>
        ''' FillData places LVATRate and LVoucher in front of the grouping code, and Edit uses
        ''' LLegend1 and LLegend2 for the FBlocked and FNotAffected formulas.
        ''' </summary>
        LVATRate = 64
        LVoucher = 65
        LLegend1 = 66
        LLegend2 = 67
        LTitleFamilyCode = 68
        LTitleFamilyName = 69
        ''' <summary>
        ''' Second-level family titles, paired with 68 and 69 in the same way that 18 to 35 pair
        ''' with 0 to 17.
        ''' </summary>
        LTitleFamilyCode2 = 70
        LTitleFamilyName2 = 71

        ''' <summary>
        ''' Error texts that Make passes to GRCI.Error before it refuses to run on an Access
        ''' database.
        ''' </summary>
        ENoFamilyReportInAccess = 72
        ELHUnit = 73
        ELHProductType = 74
        ELHCustomerType = 75
        ELHValidity = 76
        ENoBadgesAndCardReportInAccess = 77
    End Enum

    ''' <summary>
    ''' Fills the sale-history table for the given company and criteria and returns the OK flag.
    ''' That flag turns False when deleting the table, building the periods, running the query or
    ''' adding a record fails, and also when MakeTs or MakeColLabel fails, in which case no row is
    ''' written. grp1 is always used, and grp2 and grp3 are used only when NbGrp is at least 2 or 3.
    ''' The column pairs are filled only when DetailGroup is True, and calendarcode Nothing selects
    ''' the DateDeb to DateEnd range instead of calendar periods.
    ''' </summary>
    Public Function Make(ByRef Company As GBString, _
                         ByRef Codes As GCollectionGCriteria, _
                         ByRef Names As GCollectionGCriteria, _
                         ByRef Surnames As GCollectionGCriteria, _
                         ByRef Types As GCollectionGCriteria, _
                         ByRef Badges As GCollectionGCriteria, _
                         ByRef Cards As GCollectionGCriteria, _
                         ByRef Tickets As GCollectionGCriteria, _
                         ByRef Units As GCollectionGCriteria, _
                         ByRef ProductTypes As GCollectionGCriteria, _
                         ByRef CustomerTypes As GCollectionGCriteria, _
                         ByRef Validities As GCollectionGCriteria, _
                         ByRef PGs As GCollectionGCriteria, _
                         ByRef CCs As GCollectionGCriteria, _
                         ByRef Families As GCollectionGCriteria, _
                         ByRef DateDeb As GBDate, _
                         ByRef DateEnd As GBDate, _
                         ByRef calendarcode As GBString, _
                         ByRef grp1 As EJounalGrpCriteria, _
                         ByRef grp2 As EJounalGrpCriteria, _
                         ByRef grp3 As EJounalGrpCriteria, _
                         ByRef NbGrp As Short, _
                         ByRef Detail As Boolean, _
                         ByRef DetailGroup As Boolean, _
                         ByVal StatusBar As GUI.GStatusBar) As Boolean

        Dim RQTemp As GMDBResultSet = Nothing
        ' One GRSaleHisto instance serves every row: each kept row assigns its fields, and
        ' AddNew(False) stores whatever values the instance holds at that moment.
        Dim SaleHisto As New GRSaleHisto
        Dim LabelText As New GBString
        Dim TicketUsage As Integer
        Dim Ticket As GTicket = Nothing
        Dim TicketUsageValue As GCollectionGBString = New GCollectionGBString
        Dim DEuro As Double
        Dim PEuro As Double
        Dim here As New GBDate
        ' FindSalePeriod fills this when a calendar is used. Without a calendar it stays as
        ' created, and its start date, end date and type code are still copied into every record.
        Dim MyPeriod As New GPeriod
        Dim OK As Boolean = True
        Dim GoodLabel As Boolean = True
        Dim NbCreatedRecords As Integer
        Dim ProductLabels As List(Of String)
        Dim ProductCodes As List(Of String)
        Dim CustomerLabels As List(Of String)
        Dim CustomerCodes As List(Of String)
        Dim UnitLabels As List(Of String)
        Dim UnitCodes As List(Of String)
        Dim ValidityLabels As List(Of String)
        Dim ValidityCodes As List(Of String)
        ' MakeTMPPeriods sets this to a SQL fragment that restricts S.AccountingDate to the
        ' calendar's periods. It stays empty when calendarcode is Nothing, and the builders then
        ' use the DateDeb and DateEnd bounds instead.
        Dim ReqPeriods As String = ""
        Dim ReqLimits As String
        Dim req As String

        'nouveautés
        If (GGCLientGGCGlobal_definst.GGC.BaseType = EDBDriverType.EDDTAccess) Then
            'pas de reporting : famille et badge+carte
            If (IsFamily(grp1, grp2, grp3, Families)) Then
                ' Access databases are refused for reports that involve families (a family code or
                ' family name grouping, or any family criterion) and for reports that ask for both
                ' badges and cards, checked in that order. The message goes to
                ' GRCI.Error.InitWithString, and Make returns False before touching the table.
                GRCI.Error.InitWithString(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ENoFamilyReportInAccess), _
                                          EErrorLevel.ELError, _
                                          Me.GetType.Name(), _
                                          System.Reflection.MethodBase.GetCurrentMethod.Name, _
                                          "", "", 0, "")
                Return False
            ElseIf (IsBadgeAndCard(grp1, grp2, grp3, Badges, Cards)) Then
                GRCI.Error.InitWithString(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ENoBadgesAndCardReportInAccess), _
                                          EErrorLevel.ELError, _
                                          Me.GetType.Name(), _
                                          System.Reflection.MethodBase.GetCurrentMethod.Name, _
                                          "", "", 0, "")
                Return False
            End If
        End If

        ' req and ReqLimits start empty. ReqLimits gathers only the criteria shared by every query
        ' part, while badge and card limits are added inside each builder.
        req = ""
        ReqLimits = ""

        ' The sale-history table is emptied before each run. Make stops at once if that fails.
        OK = GGlobal.MRSaleHisto.DeleteAllGRSaleHisto(True)
        If (Not OK) Then
            Return OK
        End If

        'Table des périodes
        If (Not calendarcode Is Nothing) Then
            ' MakeTMPPeriods receives the calendar code and the column to filter,
            ' S.AccountingDate, and returns the period condition through ReqPeriods. A failure
            ' stops Make after the table has already been emptied.
            OK = GGlobal.MakeTMPPeriods(Company, calendarcode, "S.AccountingDate", ReqPeriods)
            If (Not OK) Then
                Return OK
            End If
        End If

        'Autres critères
        ReqLimits = ReqLimits & GGlobal.MakeLimit(Codes, "C.Code")
        ' Each call adds a condition on one column for one criterion collection. The fragments are
        ' concatenated into ReqLimits, and every UNION part of every builder appends ReqLimits to
        ' its WHERE clause, so these criteria apply to all parts alike.
        ReqLimits = ReqLimits & GGlobal.MakeLimit(Names, "C.Name")
        ReqLimits = ReqLimits & GGlobal.MakeLimit(Surnames, "C.Surname")
        ReqLimits = ReqLimits & GGlobal.MakeLimit(Types, "C.ClientType")
        ReqLimits = ReqLimits & GGlobal.MakeLimit(PGs, "S.PriceGroupCode")
        ' Ticket criteria constrain two columns together, the ticket code and its usage, through
        ' MakeTicketLimit.
        ReqLimits = ReqLimits & GGlobal.MakeTicketLimit(Tickets, "S.TicketCode", "S.TicketUsage")
        ReqLimits = ReqLimits & GGlobal.MakeCCLimit(CCs, "S.ContractCustomerCode")
        ' The family limit targets M.Family_Code, the Member alias that AddFamilyFrom joins
        ' whenever Families is not Nothing, so this fragment always finds its table in the FROM
        ' clause.
        ReqLimits = ReqLimits & GGlobal.MakeLimitForLeftJoin(Families, "M.Family_Code")

        ' Builder choice: any badge criterion or badge grouping selects MakeWithBadge, which also
        ' applies a card criterion. Otherwise any card criterion or card grouping selects
        ' MakeWithCard, and everything else uses MakeWithoutBadge. The grouping test looks at grp1
        ' to grp3 whatever NbGrp is.
        If (Not Badges Is Nothing Or _
            grp1 = EJounalGrpCriteria.EJGCNumBadge Or _
            grp2 = EJounalGrpCriteria.EJGCNumBadge Or _
            grp3 = EJounalGrpCriteria.EJGCNumBadge) Then

            req = MakeWithBadge(Company, calendarcode, _
                                  grp1, grp2, grp3, _
                                  NbGrp, Badges, Cards, _
                                  DateDeb, DateEnd, _
                                  ReqPeriods, ReqLimits, Families)
            'la dernière recherche est sur le badge à zéro (anonyme)
        ElseIf (Not Cards Is Nothing Or _
                grp1 = EJounalGrpCriteria.EJGCNumCard Or _
                grp2 = EJounalGrpCriteria.EJGCNumCard Or _
                grp3 = EJounalGrpCriteria.EJGCNumCard) Then
            req = MakeWithCard(Company, calendarcode, _
                                  grp1, grp2, grp3, _
                                  NbGrp, Cards, _
                                  DateDeb, DateEnd, _
                                  ReqPeriods, ReqLimits, Families)
        Else
            req = MakeWithoutBadge(Company, calendarcode, _
                                   grp1, grp2, grp3, _
                                   NbGrp, Badges, Cards, _
                                   DateDeb, DateEnd, _
                                   ReqPeriods, ReqLimits, Families)
        End If

        ' Runs the assembled query. A False result or a Nothing recordset ends Make before any
        ' record is written, and Make returns OK as it stands, which is True when only the
        ' recordset is missing.
        OK = GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResultNoNbr(req, RQTemp)
        If (Not OK Or RQTemp Is Nothing) Then
            Return OK
        End If

        'Calcul des tables de la companie
        OK = MakeTs(Company, Tickets, TicketUsageValue)

        ' MakeTs's result is carried through the And chain. And evaluates both sides, so every
        ' needed MakeColLabel call still runs after a failure. Any False here skips the row loop
        ' entirely, but the recordset is still closed.
        OK = MakeColLabel(Col2, Company, grp1) And OK
        If (NbGrp >= 2) Then
            OK = MakeColLabel(Col4, Company, grp2) And OK
        End If
        If (NbGrp >= 3) Then
            OK = MakeColLabel(Col6, Company, grp3) And OK
        End If

        'Critere de produit
        ProductCodes = New List(Of String)
        ProductLabels = New List(Of String)
        ' Each GetCodesInCriterion call splits a criterion collection into parallel code and label
        ' lists, which ValidateValueInFilter later checks the ticket's attributes against. These
        ' four filters run in memory on each row, not in the SQL.
        GGlobal.GetCodesInCriterion(ProductTypes, ProductCodes, ProductLabels)

        'Critere de type client
        CustomerCodes = New List(Of String)
        CustomerLabels = New List(Of String)
        GGlobal.GetCodesInCriterion(CustomerTypes, CustomerCodes, CustomerLabels)

        'Critere d unite de temps
        UnitCodes = New List(Of String)
        UnitLabels = New List(Of String)
        GGlobal.GetCodesInCriterion(Units, UnitCodes, UnitLabels)

        'Critere de validite
        ValidityCodes = New List(Of String)
        ValidityLabels = New List(Of String)
        GGlobal.GetCodesInCriterion(Validities, ValidityCodes, ValidityLabels)

        'remplissage de la table
        If (OK) Then
            ' PNumBadge starts at 0 for this run. FillData raises it to 1 when any badge or card
            ' grouping row carries a non-empty serial number, and nothing in the loop sets it
            ' back.
            GRCI.CR.ParameterFields(0) = "PNumBadge;0;TRUE"

            ' The loop ends when the recordset is exhausted or OK turns False, and MoveNext is
            ' skipped after a failure. For a kept row, the last assignment to OK is AddNew's
            ' result, which overwrites any failed currency conversion; rejected rows leave OK
            ' unchanged.
            While Not RQTemp.EOF And OK

                'recupération de la clé du ticket de la companie
                SaleHisto.Label = New GBString
                ' A row is kept only if its ticket label is non-empty and either its summed
                ' quantity or its amount is non-zero. A row with quantity 0 and amount 12.5 stays,
                ' while a row with quantity 0 and amount 0 is dropped. CDbl throws if either
                ' column holds DBNull.
                SaleHisto.Label.SQLToVB(RQTemp.rdoColumns("TicketLabel").Value)
                GoodLabel = (Not SaleHisto.Label Is Nothing) And _
                            (SaleHisto.Label.Value <> "") And _
                            ((CDbl(RQTemp.rdoColumns("Quantity").Value) <> 0) Or _
                             (CDbl(RQTemp.rdoColumns("SAmount").Value) <> 0))
                If (GoodLabel) Then
                    If (Not calendarcode Is Nothing) Then
                        ' With a calendar, the row's accounting date must fall in one of the
                        ' calendar's periods. FindSalePeriod returns False to drop the row, and
                        ' otherwise fills MyPeriod, whose dates go into the record later.
                        here.Value = RQTemp.rdoColumns("AccountingDate").Value
                        GoodLabel = FindSalePeriod(here, MyPeriod)
                    End If
                End If

                If (GoodLabel) Then

                    ' The ticket definition is looked up by company, code and minimum unit from
                    ' the row. A Nothing result drops the row, and each of the four attribute
                    ' filters below runs only while the previous check passed.
                    Ticket = GDataProxy.GetTicket(New GBString(TrimObj(RQTemp.rdoColumns("TicketCompanyCode").Value)), _
                                                  New GBString(TrimObj(RQTemp.rdoColumns("TicketCode").Value)), _
                                                  TrimObj(RQTemp.rdoColumns("TicketMinUnit").Value))

                    'ajout bug 2286 : pris en compte du ticketusage de 21 (c-a-d 2.1)
                    TicketUsage = Trim(RQTemp.rdoColumns("TicketUsage").Value)
                    GoodLabel = Not Ticket Is Nothing

                    'Filter by product type
                    If (GoodLabel) Then
                        ' Ticket attributes are upper-cased before they are compared with the
                        ' codes and labels from GetCodesInCriterion.
                        GoodLabel = GGlobal.ValidateValueInFilter(Ticket.ProductType_Code.Value.ToUpper(), _
                                                              ProductCodes, ProductLabels)
                    End If

                    'Filter by customer type
                    If (GoodLabel) Then
                        GoodLabel = GGlobal.ValidateValueInFilter(Ticket.CustomerType_Code.Value.ToUpper(), _
                                                             CustomerCodes, CustomerLabels)
                    End If

                    'Filter by unit type
                    If (GoodLabel) Then
                        GoodLabel = GGlobal.ValidateValueInFilter(Ticket.Unit_Code.Value.ToUpper(), _
                                                             UnitCodes, UnitLabels)
                    End If

                    'Filter by validity type
                    If (GoodLabel) Then
                        ' Validity is matched on the unit code followed by the unpadded usage
                        ' number. Unit code j with usage 5 gives J5, and usage 21 gives J21,
                        ' unlike the two-digit padding used for the stored ticket key.
                        GoodLabel = GGlobal.ValidateValueInFilter(Ticket.Unit_Code.Value.ToUpper() + TicketUsage.ToString(), _
                                                             ValidityCodes, ValidityLabels)
                    End If
                End If

                If (GoodLabel) Then

                    'Periode
                    SaleHisto.PeriodStartDate.Value = MyPeriod.StartDate.Value
                    SaleHisto.PeriodEndDate.Value = MyPeriod.EndDate.Value
                    SaleHisto.PeriodLabel.Value = MyPeriod.PeriodType_Code.Value

                    SaleHisto.CompanyCode.SQLToVB(RQTemp.rdoColumns("TicketCompanyCode").Value)
                    SaleHisto.PriceGroupCode.Value = TrimObj(RQTemp.rdoColumns("PriceGroupCode").Value)
                    ' Ticket key is the ticket code plus the usage padded to two digits: code AB
                    ' with usage 5 gives AB05, and usage 21 gives AB21. FillData builds the same
                    ' key for the ticket grouping.
                    SaleHisto.Ticket.Value = Ticket.Code.Value + TicketUsage.ToString("00")
                    'aff new bug 2286
                    SaleHisto.Price.Value = RQTemp.rdoColumns("TicketPrice").Value
                    ' Quantity and Amount are the per-row sums from the query. For more-info rows
                    ' the amount is price times the summed more-info quantity; for rows without
                    ' more-info data it is the summed S.Amount.
                    SaleHisto.Quantity = RQTemp.rdoColumns("Quantity").Value
                    SaleHisto.Amount.Value = RQTemp.rdoColumns("SAmount").Value

                    'conversion en euro
                    If (Not GDataGDGlobal_definst.GD.SecondCurrency Is Nothing) Then
                        ' This block runs only when a second currency is configured. Price and
                        ' amount are converted from the main currency into it, and each euro field
                        ' is written only when its own conversion succeeds.
                        OK = GDataGDGlobal_definst.GD.MainCurrency.Convert(SaleHisto.Price.Value, GDataGDGlobal_definst.GD.SecondCurrency, PEuro)
                        If (OK) Then
                            SaleHisto.EuroPrice.Value = PEuro
                        End If
                        OK = GDataGDGlobal_definst.GD.MainCurrency.Convert(SaleHisto.Amount.Value, GDataGDGlobal_definst.GD.SecondCurrency, DEuro)
                        If (OK) Then
                            SaleHisto.EuroAmount.Value = DEuro
                        End If
                    End If

                    ' Every record starts as valid. FillData can switch it to blocked through its
                    ' ByRef ValidState when a badge or card grouping row has a non-null BValid
                    ' that converts to False.
                    SaleHisto.Valid = EValidState.EVSValid

                    ' Col1/Col2, Col3/Col4 and Col5/Col6 hold the code and label for grouping
                    ' levels 1 to 3. Levels beyond NbGrp are blanked, and with DetailGroup False
                    ' none of these columns is assigned for the row.
                    If (DetailGroup) Then
                        FillData(grp1, Detail, RQTemp, Ticket, TicketUsage, _
                                        Col2, SaleHisto.Valid, SaleHisto.Col1, SaleHisto.Col2)
                        If (NbGrp >= 2) Then
                            FillData(grp2, Detail, RQTemp, Ticket, TicketUsage, _
                                           Col4, SaleHisto.Valid, SaleHisto.Col3, SaleHisto.Col4)
                        Else
                            SaleHisto.Col3.Value = ""
                            SaleHisto.Col4.Value = ""
                        End If
                        If (NbGrp >= 3) Then
                            FillData(grp3, Detail, RQTemp, Ticket, TicketUsage, _
                                           Col6, SaleHisto.Valid, SaleHisto.Col5, SaleHisto.Col6)
                        Else
                            SaleHisto.Col5.Value = ""
                            SaleHisto.Col6.Value = ""
                        End If
                    End If

                    ' AddNew(False) writes the current values as a new record. A failure ends the
                    ' loop, and Make returns False with the earlier records kept.
                    OK = SaleHisto.AddNew(False)
                    If (OK) Then
                        NbCreatedRecords = NbCreatedRecords + 1
                    End If
                End If

                If (OK) Then
                    RQTemp.MoveNext()
                End If
            End While
        End If
        'fermeture du recordset
        If (Not RQTemp Is Nothing) Then
            ' The recordset is closed whatever the loop outcome, and Make then pauses 500 ms
            ' through FSystem.Sleep before returning.
            RQTemp.Close()
        End If
        GBasicGBGlobal_definst.GB.FSystem.Sleep(500)

        Return OK
    End Function


    ''' <summary>
    ''' Computes the code and label for one grouping level of the current row and writes them
    ''' through the ByRef colCode and colLabel. The first Select picks the code and, for lookups, a
    ''' key in inValue. The second picks the label, either computed directly or found with
    ''' FindStringValue in LabelList, the Col2, Col4 or Col6 collection built for the same level. It
    ''' relies on result columns that the builders add for each grouping: AccountingDate for dates,
    ''' SerialNum and BValid for badges and cards, and client or family columns from Regroup.
    ''' </summary>
    Private Sub FillData(ByVal grp As EJounalGrpCriteria, _
                         ByVal detail As Boolean, _
                         ByVal myResult As GMDBResultSet, _
                         ByVal Ticket As GTicket, _
                         ByVal TicketUsage As Integer, _
                         ByVal LabelList As GCollectionGBString, _
                         ByRef ValidState As EValidState, _
                         ByRef colCode As GBString, _
                         ByRef colLabel As GBString)

        Dim inValue As New GBString

        Select Case grp
            Case EJounalGrpCriteria.EJGCTime
                ' Time grouping uses the unit code plus the two-digit usage, so unit J with usage
                ' 5 gives J05. Its label comes from FindBestValidityLabel in the second Select, so
                ' no lookup key is needed.
                colCode.Value = Ticket.Unit_Code.Value + TicketUsage.ToString("00")
            Case EJounalGrpCriteria.EJGCProduct
                colCode.Value = Ticket.ProductType_Code.Value
                ' Lookup keys put the owning company code in front, so the same type code under
                ' two companies resolves to separate labels: company C1 and product type ADU give
                ' the key C1ADU.
                inValue.Value = Ticket.ProductType_CompanyCode.Value + Ticket.ProductType_Code.Value
            Case EJounalGrpCriteria.EJGCCustomer
                colCode.Value = Ticket.CustomerType_Code.Value
                inValue.Value = Ticket.CustomerType_CompanyCode.Value + Ticket.CustomerType_Code.Value
            Case EJounalGrpCriteria.EJGCProductCustomer
                colCode.Value = Ticket.ProductType_Code.Value + Ticket.CustomerType_Code.Value
                ' Product-customer keys use the ticket's own company code, followed by both type
                ' codes.
                inValue.Value = Ticket.CompanyCode.Value + Ticket.ProductType_Code.Value + Ticket.CustomerType_Code.Value
            Case EJounalGrpCriteria.EJGCTicket
                colCode.Value = Ticket.Code.Value + TicketUsage.ToString("00")
                inValue.Value = ""
            Case EJounalGrpCriteria.EJGCDate

                ' The date code uses the reversed database format from DateFormatStringRevDB, and
                ' the label uses the display format; the second Select leaves this label
                ' untouched. The builders select AccountingDate whenever any level groups by date.
                Dim accountingDate As New GBDate(CDate(myResult.rdoColumns("AccountingDate").value))

                colCode.Value = accountingDate.DateFormatStringRevDB()
                colLabel.Value = accountingDate.DateFormatString()

            Case EJounalGrpCriteria.EJGCPriceGroup
                colCode.SQLToVB(myResult.rdoColumns("PriceGroupCode").Value)
                ' Price-group and contract-customer codes come from the row, and their keys use
                ' the row's trimmed ticket company code.
                inValue.Value = TrimObj(myResult.rdoColumns("TicketCompanyCode").Value) + colCode.Value
            Case EJounalGrpCriteria.EJGCContractCustomer
                colCode.SQLToVB(myResult.rdoColumns("ContractCustomerCode").Value)
                inValue.Value = TrimObj(myResult.rdoColumns("TicketCompanyCode").Value) + colCode.Value
            Case EJounalGrpCriteria.EJGCVoucher
                colCode.SQLToVB(myResult.rdoColumns("Voucher").Value)
                colCode.Value = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LVoucher) + " " + colCode.Value
                inValue.Value = ""
            Case EJounalGrpCriteria.EJGCVATRate
                colCode.SQLToVB(CDbl(TrimObj(myResult.rdoColumns("RateTax").Value)))
                ' The rate goes through TrimObj and CDbl before SQLToVB, so the stored rate is
                ' read as a number first. The code then becomes the VAT caption, a space, the rate
                ' and " %"; vouchers are built the same way with their own caption and no suffix.
                colCode.Value = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LVATRate) + " " + colCode.Value + " %"
                inValue.Value = ""

            Case EJounalGrpCriteria.EJGCClientCode
                ' Client groupings read the columns that Regroup added for that level, and the
                ' combined forms trim each part before joining them with single spaces.
                colCode.SQLToVB(myResult.rdoColumns("Code").Value)
                inValue.Value = ""
            Case EJounalGrpCriteria.EJGCClientName
                colCode.SQLToVB(myResult.rdoColumns("Name").Value)
                inValue.Value = ""
            Case EJounalGrpCriteria.EJGCClientSurname
                colCode.SQLToVB(myResult.rdoColumns("Surname").Value)
                inValue.Value = ""
            Case EJounalGrpCriteria.EJGCClientNameSurname
                ' Name and surname are joined as "Name Surname".
                colCode.SQLToVB(TrimObj(myResult.rdoColumns("Name").Value) + " " + TrimObj(myResult.rdoColumns("Surname").Value))
                inValue.Value = ""
            Case EJounalGrpCriteria.EJGCClientType
                colCode.SQLToVB(myResult.rdoColumns("ClientType").Value)
                inValue.Value = ""
            Case EJounalGrpCriteria.EJGCNumBadge, EJounalGrpCriteria.EJGCNumCard
                ' BValid is NULL in the query part without more-info data. The first query of a
                ' UNION fixes the column names, so those bare NULL columns are still read as
                ' SerialNum and BValid, and ValidState then keeps its value. In the part without
                ' badge history BValid is the constant -2, which CBool turns into True, so the row
                ' stays valid.
                If Not IsDBNull(myResult.rdoColumns("BValid").Value) Then
                    ValidState = BValid(CBool(myResult.rdoColumns("BValid").Value))
                End If
                colCode.SQLToVB(myResult.rdoColumns("SerialNum").value)
                ' A non-empty serial number raises the report parameter PNumBadge to 1 for the
                ' rest of the run.
                If (colCode.Value <> "") Then
                    GRCI.CR.ParameterFields(0) = "PNumBadge;1;TRUE"
                End If
                inValue.Value = ""
            Case EJounalGrpCriteria.EJGCClientCodeNameSurname
                colCode.SQLToVB(TrimObj(myResult.rdoColumns("Code").Value) + " " + TrimObj(myResult.rdoColumns("Name").Value) + " " + TrimObj(myResult.rdoColumns("Surname").Value))
                inValue.Value = ""
            Case EJounalGrpCriteria.EJGCFamilyCode
                colCode.SQLToVB(myResult.rdoColumns("Family_Code").Value)
                inValue.Value = ""
            Case EJounalGrpCriteria.EJGCFamilyName
                ' Family name reads the Label column, which Regroup selects as F.Label from the
                ' Family table that AddFamilyFrom joins as F.
                colCode.SQLToVB(myResult.rdoColumns("Label").Value)
                inValue.Value = ""
        End Select
        Select Case grp

            Case EJounalGrpCriteria.EJGCDate
            ' Date labels were already set in the first Select. Ticket labels are set only when
            ' Detail is False; otherwise colLabel keeps the value it already held.
            Case EJounalGrpCriteria.EJGCTicket
                If Not detail Then
                    colLabel.Value = Ticket.Label.Value
                End If
            Case EJounalGrpCriteria.EJGCTime
                ' Time labels come from FindBestValidityLabel, given the unit's company, the unit
                ' code and the usage number.
                colLabel.Value = FindBestValidityLabel(Ticket.Unit_CompanyCode.Value, Ticket.Unit_Code.Value, TicketUsage)
            Case EJounalGrpCriteria.EJGCProduct, EJounalGrpCriteria.EJGCProductCustomer, _
                 EJounalGrpCriteria.EJGCPriceGroup
                colLabel.Value = FindStringValue(LabelList, inValue.Value)
            ' Case Else performs the same lookup as the product, product-customer and price-group
            ' case, so every other grouping also takes its label from LabelList by inValue.
            Case Else
                colLabel.Value = FindStringValue(LabelList, inValue.Value)
        End Select

    End Sub

    ''' <summary>
    ''' Returns the extra SELECT-list columns that each active grouping level needs, each starting
    ''' with a comma so it can follow the fixed columns. Levels beyond NbGrp add nothing. Groupings
    ''' whose data already sits in the fixed columns (time, product, customer, product-customer,
    ''' ticket, date, price group, voucher, VAT) add nothing either. For example, NbGrp 2 with grp1
    ''' client name-surname and grp2 client type gives ", C.Name, C.Surname, C.ClientType". Field
    ''' selects the source of the serial columns for badge and card levels, and ESNNone matches no
    ''' case.
    ''' </summary>
    Private Function Regroup(ByRef NbGrp As Short, _
                                ByRef grp1 As EJounalGrpCriteria, _
                                ByRef grp2 As EJounalGrpCriteria, _
                                ByRef grp3 As EJounalGrpCriteria, _
                                ByRef Field As ESerialNumber) As String

        Dim Rslt As String = ""

        Select Case grp1
            Case EJounalGrpCriteria.EJGCClientCode
                Rslt = Rslt & ", C.Code"
            Case EJounalGrpCriteria.EJGCClientName
                Rslt = Rslt & ", C.Name"
            Case EJounalGrpCriteria.EJGCClientSurname
                Rslt = Rslt & ", C.Surname"
            Case EJounalGrpCriteria.EJGCClientNameSurname
                Rslt = Rslt & ", C.Name, C.Surname"
            Case EJounalGrpCriteria.EJGCClientCodeNameSurname
                Rslt = Rslt & ", C.Code, C.Name, C.Surname"
            Case EJounalGrpCriteria.EJGCClientType
                Rslt = Rslt & ", C.ClientType"
            ' Badge and card levels share the same serial columns; Field, not the grouping,
            ' decides where those columns come from.
            Case EJounalGrpCriteria.EJGCNumBadge, EJounalGrpCriteria.EJGCNumCard
                Select Case Field
                    Case ESerialNumber.ESNBadgeHisto
                        ' In the badge-history case, serial and validity come from H and are
                        ' aliased so that FillData can read SerialNum and BValid.
                        Rslt = Rslt & ", (H.NumBadge) AS SerialNum, (H.Valid) AS BValid"
                    Case ESerialNumber.ESNMoreInfo
                        ' In the case of more-info values without badge history, the serial is the
                        ' MI_Info value and BValid is the constant -2.
                        Rslt = Rslt & ", " & MI_Info & " AS SerialNum,(-2) AS BValid"
                    Case ESerialNumber.ESNNull
                        ' For rows without more-info data, two bare NULL columns keep this part's
                        ' column count equal to the other UNION parts.
                        Rslt = Rslt & ", NULL, NULL"
                End Select
            Case EJounalGrpCriteria.EJGCContractCustomer
                Rslt = Rslt & ", S.ContractCustomerCode"
            Case EJounalGrpCriteria.EJGCFamilyCode
                Rslt = Rslt & ",M.Family_Code"
            Case EJounalGrpCriteria.EJGCFamilyName
                Rslt = Rslt & ", F.Label"
        End Select
        ' Levels 2 and 3 repeat the level-1 mapping and are appended only when NbGrp reaches 2 and
        ' 3.
        If (NbGrp >= 2) Then
            Select Case grp2
                Case EJounalGrpCriteria.EJGCClientCode
                    Rslt = Rslt & ", C.Code"
                Case EJounalGrpCriteria.EJGCClientName
                    Rslt = Rslt & ", C.Name"
                Case EJounalGrpCriteria.EJGCClientSurname
                    Rslt = Rslt & ", C.Surname"
                Case EJounalGrpCriteria.EJGCClientNameSurname
                    Rslt = Rslt & ", C.Name, C.Surname"
                Case EJounalGrpCriteria.EJGCClientCodeNameSurname
                    Rslt = Rslt & ", C.Code, C.Name, C.Surname"
                Case EJounalGrpCriteria.EJGCClientType
                    Rslt = Rslt & ", C.ClientType"
                Case EJounalGrpCriteria.EJGCNumBadge, EJounalGrpCriteria.EJGCNumCard
                    Select Case Field
                        Case ESerialNumber.ESNBadgeHisto
                            Rslt = Rslt & ", (H.NumBadge) AS SerialNum, (H.Valid) AS BValid"
                        Case ESerialNumber.ESNMoreInfo
                            Rslt = Rslt & ", " & MI_Info & " AS SerialNum,(-2) AS BValid"
                        Case ESerialNumber.ESNNull
                            Rslt = Rslt & ", NULL, NULL"
                    End Select
                Case EJounalGrpCriteria.EJGCContractCustomer
                    Rslt = Rslt & ", S.ContractCustomerCode"
                Case EJounalGrpCriteria.EJGCFamilyCode
                    Rslt = Rslt & ",M.Family_Code"
                Case EJounalGrpCriteria.EJGCFamilyName
                    Rslt = Rslt & ", F.Label"
            End Select
        End If
        If (NbGrp >= 3) Then
            Select Case grp3
                Case EJounalGrpCriteria.EJGCClientCode
                    Rslt = Rslt & ", C.Code"
                Case EJounalGrpCriteria.EJGCClientName
                    Rslt = Rslt & ", C.Name"
                Case EJounalGrpCriteria.EJGCClientSurname
                    Rslt = Rslt & ", C.Surname"
                Case EJounalGrpCriteria.EJGCClientNameSurname
                    Rslt = Rslt & ", C.Name, C.Surname"
                Case EJounalGrpCriteria.EJGCClientCodeNameSurname
                    Rslt = Rslt & ", C.Code, C.Name, C.Surname"
                Case EJounalGrpCriteria.EJGCClientType
                    Rslt = Rslt & ", C.ClientType"
                Case EJounalGrpCriteria.EJGCNumBadge, EJounalGrpCriteria.EJGCNumCard
                    Select Case Field
                        Case ESerialNumber.ESNBadgeHisto
                            Rslt = Rslt & ", (H.NumBadge) AS SerialNum, (H.Valid) AS BValid"
                        Case ESerialNumber.ESNMoreInfo
                            Rslt = Rslt & ", " & MI_Info & " AS SerialNum,(-2) AS BValid"
                        Case ESerialNumber.ESNNull
                            Rslt = Rslt & ", NULL, NULL"
                    End Select
                Case EJounalGrpCriteria.EJGCContractCustomer
                    Rslt = Rslt & ", S.ContractCustomerCode"
                Case EJounalGrpCriteria.EJGCFamilyCode
                    Rslt = Rslt & ",M.Family_Code"
                Case EJounalGrpCriteria.EJGCFamilyName
                    Rslt = Rslt & ", F.Label"
            End Select
        End If
        Return Rslt
    End Function

    ''' <summary>
    ''' Builds the GROUP BY counterpart of Regroup, with the same columns in the same order but
    ''' without aliases or constants. The badge case groups on H.NumBadge and H.Valid, the more-info
    ''' case groups on MI_Info only because -2 is a constant, and the null case adds nothing. A
    ''' column added to Regroup for a level also needs its place here, because the aggregated SELECT
    ''' may only use grouped or summed columns.
    ''' </summary>
    Private Function RegroupBy(ByRef NbGrp As Short, _
                                ByRef grp1 As EJounalGrpCriteria, _
                                ByRef grp2 As EJounalGrpCriteria, _
                                ByRef grp3 As EJounalGrpCriteria, _
                                ByRef Field As ESerialNumber) As String
        Dim Rslt As String = ""

        Select Case grp1
            Case EJounalGrpCriteria.EJGCClientCode
                Rslt = Rslt & ", C.Code"
            Case EJounalGrpCriteria.EJGCClientName
                Rslt = Rslt & ", C.Name"
            Case EJounalGrpCriteria.EJGCClientSurname
                Rslt = Rslt & ", C.Surname"
            Case EJounalGrpCriteria.EJGCClientNameSurname
                Rslt = Rslt & ", C.Name, C.Surname"
            Case EJounalGrpCriteria.EJGCClientCodeNameSurname
                Rslt = Rslt & ", C.Code, C.Name, C.Surname"
            Case EJounalGrpCriteria.EJGCClientType
                Rslt = Rslt & ", C.ClientType"
            Case EJounalGrpCriteria.EJGCNumBadge, EJounalGrpCriteria.EJGCNumCard
                Select Case Field
                    Case ESerialNumber.ESNBadgeHisto
                        Rslt = Rslt & ", H.NumBadge, H.Valid"
                    Case ESerialNumber.ESNMoreInfo
                        Rslt = Rslt & ", " & MI_Info
                End Select
            Case EJounalGrpCriteria.EJGCContractCustomer
                Rslt = Rslt & ", S.ContractCustomerCode"
            Case EJounalGrpCriteria.EJGCFamilyCode
                Rslt = Rslt & ",M.Family_Code"
            Case EJounalGrpCriteria.EJGCFamilyName
                Rslt = Rslt & ", F.Label"
        End Select
        If (NbGrp >= 2) Then
            Select Case grp2
                Case EJounalGrpCriteria.EJGCClientCode
                    Rslt = Rslt & ", C.Code"
                Case EJounalGrpCriteria.EJGCClientName
                    Rslt = Rslt & ", C.Name"
                Case EJounalGrpCriteria.EJGCClientSurname
                    Rslt = Rslt & ", C.Surname"
                Case EJounalGrpCriteria.EJGCClientNameSurname
                    Rslt = Rslt & ", C.Name, C.Surname"
                Case EJounalGrpCriteria.EJGCClientCodeNameSurname
                    Rslt = Rslt & ", C.Code, C.Name, C.Surname"
                Case EJounalGrpCriteria.EJGCClientType
                    Rslt = Rslt & ", C.ClientType"
                Case EJounalGrpCriteria.EJGCNumBadge, EJounalGrpCriteria.EJGCNumCard
                    Select Case Field
                        Case ESerialNumber.ESNBadgeHisto
                            Rslt = Rslt & ", H.NumBadge, H.Valid"
                        Case ESerialNumber.ESNMoreInfo
                            Rslt = Rslt & ", " & MI_Info
                    End Select
                Case EJounalGrpCriteria.EJGCContractCustomer
                    Rslt = Rslt & ", S.ContractCustomerCode"
                Case EJounalGrpCriteria.EJGCFamilyCode
                    Rslt = Rslt & ",M.Family_Code"
                Case EJounalGrpCriteria.EJGCFamilyName
                    Rslt = Rslt & ", F.Label"
            End Select
        End If
        If (NbGrp >= 3) Then
            Select Case grp3
                Case EJounalGrpCriteria.EJGCClientCode
                    Rslt = Rslt & ", C.Code"
                Case EJounalGrpCriteria.EJGCClientName
                    Rslt = Rslt & ", C.Name"
                Case EJounalGrpCriteria.EJGCClientSurname
                    Rslt = Rslt & ", C.Surname"
                Case EJounalGrpCriteria.EJGCClientNameSurname
                    Rslt = Rslt & ", C.Name, C.Surname"
                Case EJounalGrpCriteria.EJGCClientCodeNameSurname
                    Rslt = Rslt & ", C.Code, C.Name, C.Surname"
                Case EJounalGrpCriteria.EJGCClientType
                    Rslt = Rslt & ", C.ClientType"
                Case EJounalGrpCriteria.EJGCNumBadge, EJounalGrpCriteria.EJGCNumCard
                    Select Case Field
                        Case ESerialNumber.ESNBadgeHisto
                            Rslt = Rslt & ", H.NumBadge, H.Valid"
                        Case ESerialNumber.ESNMoreInfo
                            Rslt = Rslt & ", " & MI_Info
                    End Select
                Case EJounalGrpCriteria.EJGCContractCustomer
                    Rslt = Rslt & ", S.ContractCustomerCode"
                Case EJounalGrpCriteria.EJGCFamilyCode
                    Rslt = Rslt & ",M.Family_Code"
                Case EJounalGrpCriteria.EJGCFamilyName
                    Rslt = Rslt & ", F.Label"
            End Select
        End If
        Return Rslt
    End Function

    ''' <summary>
    ''' Configures and runs the report. It builds the title, fills formula slots 6 to 29 with
    ''' captions and currency settings, reads the report file name from the configuration and hands
    ''' the destination to the report engine. A non-empty RTitle replaces the computed title.
    ''' </summary>
    Public Sub Edit(ByRef destination As DestinationEnum, _
                        ByRef grp1 As EJounalGrpCriteria, _
                        ByRef grp2 As EJounalGrpCriteria, _
                        ByRef grp3 As EJounalGrpCriteria, _
                        ByRef NbGrp As Short, _
                        ByRef Detail As Boolean, _
                        ByRef DetailGroup As Boolean, _
                        ByRef RTitle As GBString, _
                        ByRef calendarcode As GBString)
        Dim name As String = ""
        Dim OK As Boolean = True
        Dim Gbb As Short

        ' Title example: DetailGroup True, NbGrp 2, grp1 product, grp2 ticket and Detail True give
        ' the LTitleProd caption, a space, the LTitleTicket2 caption, a space, then LTitleDetail.
        ' Without DetailGroup the single LTitleSimple caption is used, whatever the grouping.
        If (RTitle.Value = "") Then
            'Titles
            If (DetailGroup) Then
                Select Case grp1
                    Case EJounalGrpCriteria.EJGCTime
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitle)
                    Case EJounalGrpCriteria.EJGCProduct
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleProd)
                    Case EJounalGrpCriteria.EJGCCustomer
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleCust)
                    Case EJounalGrpCriteria.EJGCProductCustomer
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleProdCust)
                    Case EJounalGrpCriteria.EJGCTicket
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleTicket)
                    Case EJounalGrpCriteria.EJGCDate
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleDate)
                    Case EJounalGrpCriteria.EJGCPriceGroup
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitlePriceGroup)
                    Case EJounalGrpCriteria.EJGCContractCustomer
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleContractcustomer)
                    Case EJounalGrpCriteria.EJGCVoucher
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleVoucher)
                    Case EJounalGrpCriteria.EJGCVATRate
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleVATRate)
                    Case EJounalGrpCriteria.EJGCClientCode
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientCode)
                    Case EJounalGrpCriteria.EJGCClientName
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientName)
                    Case EJounalGrpCriteria.EJGCClientSurname
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientSurname)
                    Case EJounalGrpCriteria.EJGCClientType
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientType)
                    Case EJounalGrpCriteria.EJGCNumBadge
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleNumBadge)
                    Case EJounalGrpCriteria.EJGCClientNameSurname
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientNameSurname)
                    Case EJounalGrpCriteria.EJGCClientCodeNameSurname
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientCodeNameSurname)
                    Case EJounalGrpCriteria.EJGCNumCard
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleNumCard)
                    Case EJounalGrpCriteria.EJGCFamilyCode
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleFamilyCode)
                    Case EJounalGrpCriteria.EJGCFamilyName
                        GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleFamilyName)
                End Select

                ' Levels 2 and 3 append the second-form captions (18 to 35, 70 and 71) after a
                ' space.
                If (NbGrp >= 2) Then
                    Select Case grp2
                        Case EJounalGrpCriteria.EJGCTime
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitle2)
                        Case EJounalGrpCriteria.EJGCProduct
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleProd2)
                        Case EJounalGrpCriteria.EJGCCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleCust2)
                        Case EJounalGrpCriteria.EJGCProductCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleProdCust2)
                        Case EJounalGrpCriteria.EJGCTicket
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleTicket2)
                        Case EJounalGrpCriteria.EJGCDate
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleDate2)
                        Case EJounalGrpCriteria.EJGCPriceGroup
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitlePriceGroup2)
                        Case EJounalGrpCriteria.EJGCContractCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleContractcustomer2)
                        Case EJounalGrpCriteria.EJGCVoucher
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleVoucher2)
                        Case EJounalGrpCriteria.EJGCVATRate
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleVATRate2)
                        Case EJounalGrpCriteria.EJGCClientCode
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientCode2)
                        Case EJounalGrpCriteria.EJGCClientName
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientName2)
                        Case EJounalGrpCriteria.EJGCClientSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientSurname2)
                        Case EJounalGrpCriteria.EJGCClientType
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientType2)
                        Case EJounalGrpCriteria.EJGCNumBadge
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleNumBadge2)
                        Case EJounalGrpCriteria.EJGCClientNameSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientNameSurname2)
                        Case EJounalGrpCriteria.EJGCClientCodeNameSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientCodeNameSurname2)
                        Case EJounalGrpCriteria.EJGCNumCard
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleNumCard2)
                        Case EJounalGrpCriteria.EJGCFamilyCode
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleFamilyCode2)
                        Case EJounalGrpCriteria.EJGCFamilyName
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleFamilyName2)
                    End Select
                End If
                If (NbGrp >= 3) Then
                    Select Case grp3
                        Case EJounalGrpCriteria.EJGCTime
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitle2)
                        Case EJounalGrpCriteria.EJGCProduct
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleProd2)
                        Case EJounalGrpCriteria.EJGCCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleCust2)
                        Case EJounalGrpCriteria.EJGCProductCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleProdCust2)
                        Case EJounalGrpCriteria.EJGCTicket
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleTicket2)
                        Case EJounalGrpCriteria.EJGCDate
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleDate2)
                        Case EJounalGrpCriteria.EJGCPriceGroup
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitlePriceGroup2)
                        Case EJounalGrpCriteria.EJGCContractCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleContractcustomer2)
                        Case EJounalGrpCriteria.EJGCVoucher
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleVoucher2)
                        Case EJounalGrpCriteria.EJGCVATRate
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleVATRate2)
                        Case EJounalGrpCriteria.EJGCClientCode
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientCode2)
                        Case EJounalGrpCriteria.EJGCClientName
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientName2)
                        Case EJounalGrpCriteria.EJGCClientSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientSurname2)
                        Case EJounalGrpCriteria.EJGCClientType
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientType2)
                        Case EJounalGrpCriteria.EJGCNumBadge
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleNumBadge2)
                        Case EJounalGrpCriteria.EJGCClientNameSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientNameSurname2)
                        Case EJounalGrpCriteria.EJGCClientCodeNameSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleClientCodeNameSurname2)
                        Case EJounalGrpCriteria.EJGCNumCard
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleNumCard2)
                        Case EJounalGrpCriteria.EJGCFamilyCode
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleFamilyCode2)
                        Case EJounalGrpCriteria.EJGCFamilyName
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                                  MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleFamilyName2)
                    End Select
                End If
                If (Detail) Then
                    GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & _
                                          MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleDetail)
                End If
            Else
                GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTitleSimple)
            End If
        Else
            GRCI.CR.ReportTitle = RTitle.Value
        End If

        ' The window caption mirrors the final report title, whether it was computed or taken from
        ' RTitle.
        GRCI.CR.WindowTitle = GRCI.CR.ReportTitle

        'Formulas
        Gbb = 6
        ' Formula slots are offsets from Gbb, which is 6, so Edit never writes over slots 0 to 4
        ' set by Header. Each caption passes through GB.VBtoCR before it is placed between single
        ' quotes.
        GRCI.CR.FFormulas(Gbb + 0) = "FGH1Company='" + GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LCompany)) + "'"
        GRCI.CR.FFormulas(Gbb + 1) = "FGH1Ticket='" + GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTicket)) + "'"
        GRCI.CR.FFormulas(Gbb + 2) = "FGH1Label='" + GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LLabel)) + "'"
        GRCI.CR.FFormulas(Gbb + 3) = "FGH1Price='" + GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LPrice)) + "'"
        GRCI.CR.FFormulas(Gbb + 4) = "FGH1Quantity='" + GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LQuantity)) + "'"
        GRCI.CR.FFormulas(Gbb + 5) = "FGH1Amount='" + GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LAmount)) + "'"
        GRCI.CR.FFormulas(Gbb + 6) = "FGF1Total='" + GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LTotal)) + "'"
        GRCI.CR.FFormulas(Gbb + 7) = "FRFGeneral='" + GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LGeneral)) + "'"

        'Currency
        Dim symbol As String = GDataGDGlobal_definst.GD.MainCurrency.CodeAlpha.VBtoCR
        ' With WithBlank set, the symbol gets a space on the side that faces the amount: with the
        ' symbol first, code X becomes "X ", and otherwise it becomes " X". FSymbolPlace in slot
        ' 29 tells the report which side the symbol goes on.
        If (GDataGDGlobal_definst.GD.MainCurrency.WithBlank.Value = True) Then
            If (GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value = True) Then
                symbol = symbol + " "
            Else
                symbol = " " + symbol
            End If
        End If

        ' Slot 14 holds the main currency code with any padding, and slot 15 holds its CFormat.
        GGlobal.GRCI.CR.FFormulas(Gbb + 8) = "FCodeAlpha='" & symbol & "'"
        GGlobal.GRCI.CR.FFormulas(Gbb + 9) = "FFormat='" + _
                                          GDataGDGlobal_definst.GD.MainCurrency.CFormat.VBtoCR + "'"
        If (Not GDataGDGlobal_definst.GD.SecondCurrency Is Nothing) Then
            ' Second-currency formulas (slots 16, 17, 24 and 25) are written only when a second
            ' currency exists. The FCodeAlphaEuro value starts with a space inside the quotes.
            GGlobal.GRCI.CR.FFormulas(Gbb + 10) = "FCodeAlphaEuro=' " + _
                                        GDataGDGlobal_definst.GD.SecondCurrency.CodeAlpha.VBtoCR + "'"
            GGlobal.GRCI.CR.FFormulas(Gbb + 11) = "FFormatEuro='" + _
                                          GDataGDGlobal_definst.GD.SecondCurrency.CFormat.VBtoCR + "'"
        End If
        ' The date flags test grp1, grp2 and grp3 directly, so a level beyond NbGrp that holds
        ' EJGCDate still sets its flag to '1'.
        If (grp1 = EJounalGrpCriteria.EJGCDate) Then
            GGlobal.GRCI.CR.FFormulas(Gbb + 12) = "FIsDate='1'"
        Else
            GGlobal.GRCI.CR.FFormulas(Gbb + 12) = "FIsDate='0'"
        End If
        If (grp2 = EJounalGrpCriteria.EJGCDate) Then
            GGlobal.GRCI.CR.FFormulas(Gbb + 13) = "FIsDate2='1'"
        Else
            GGlobal.GRCI.CR.FFormulas(Gbb + 13) = "FIsDate2='0'"
        End If
        If (grp3 = EJounalGrpCriteria.EJGCDate) Then
            GGlobal.GRCI.CR.FFormulas(Gbb + 14) = "FIsDate3='1'"
        Else
            GGlobal.GRCI.CR.FFormulas(Gbb + 14) = "FIsDate3='0'"
        End If
        ' Str puts a leading space before a positive number, and Trim removes it, so NbGrp 3
        ' becomes FNbGrp='3'.
        GGlobal.GRCI.CR.FFormulas(Gbb + 15) = "FNbGrp='" + Trim(Str(NbGrp)) + "'"
        GGlobal.GRCI.CR.FFormulas(Gbb + 16) = "FDetailGroup='" & IIf(DetailGroup, 1, 0) & "'"
        ' Without a calendar, FCalendarCode is an empty quoted string. The calendar code itself is
        ' inserted without going through VBtoCR.
        If (Not calendarcode Is Nothing) Then
            GGlobal.GRCI.CR.FFormulas(Gbb + 17) = "FCalendarCode='" + calendarcode.Value + "'"
        Else
            GGlobal.GRCI.CR.FFormulas(Gbb + 17) = "FCalendarCode=''"
        End If
        If (Not GDataGDGlobal_definst.GD.SecondCurrency Is Nothing) Then
            'Price euro
            GRCI.CR.FFormulas(Gbb + 18) = "FGH1EuroPrice='" + _
                                        GBasicGBGlobal_definst.GB.VBtoCR( _
                                        MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, _
                                        Label.LPriceEuro) + " " + _
                                        GDataGDGlobal_definst.GD.SecondCurrency.Label.Value) + "'"

            'Amount euro
            GRCI.CR.FFormulas(Gbb + 19) = "FGH1AmountEuro='" + _
                                        GBasicGBGlobal_definst.GB.VBtoCR( _
                                        MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, _
                                        Label.LAmountEuro) + " " + _
                                        GDataGDGlobal_definst.GD.SecondCurrency.Label.Value) + "'"
        End If

        ' Detail selects the report file. Key Report in section SaleHisto gives the detailed
        ' layout, which also gets the price-group heading in slot 26; key ReportSimple is used
        ' with slot 26 cleared. The name read here is appended to G7Path after a backslash.
        If (Detail) Then
            OK = Config.ReadString("SaleHisto", "Report", "", name, False)
            'PriceGroupCode
            GRCI.CR.FFormulas(Gbb + 20) = "FGH1PriceGroupCode='" + GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LPriceGroup)) + "'"
        Else
            OK = Config.ReadString("SaleHisto", "ReportSimple", "", name, False)
            GRCI.CR.FFormulas(Gbb + 20) = ""
        End If

        'Include blocked and not affected tickets
        GRCI.CR.FFormulas(Gbb + 21) = "FBlocked='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LLegend1)) & "'"
        GRCI.CR.FFormulas(Gbb + 22) = "FNotAffected='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.LLegend2)) & "'"

        'check if symbole is first
        GRCI.CR.FFormulas(Gbb + 23) = "FSymbolPlace='" & IIf(GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value, "Before", "After") & "'"

        'Other print smetup
        GGlobal.GRCI.CR.ReportFileName = GBasicGBGlobal_definst.GB.G7Path + "\" + name
        GGlobal.GRCI.CR.Destination = destination
        GRCI.CR.WindowState = System.Windows.Forms.FormWindowState.Maximized
        ' ReportFileName and Destination are set, then InitCR runs, and Action = 1 is assigned
        ' last, after every formula and setting above is in place.
        GGlobal.GRCI.InitCR()
        GRCI.CR.Action = 1
    End Sub

    ''' <summary>
    ''' Writes formula slots 0 to 4: the run timestamp and season, the editing company, the company
    ''' list, and the date range or calendar. It then rebuilds the report filter text from each
    ''' criterion collection.
    ''' </summary>
    Public Sub Header(ByRef Company As GData.GCompany, _
                      ByRef companys As String, _
                      ByRef Codes As GCollectionGCriteria, _
                      ByRef Names As GCollectionGCriteria, _
                      ByRef Surnames As GCollectionGCriteria, _
                      ByRef Types As GCollectionGCriteria, _
                      ByRef Badges As GCollectionGCriteria, _
                      ByRef Cards As GCollectionGCriteria, _
                      ByRef Tickets As GCollectionGCriteria, _
                      ByRef Units As GCollectionGCriteria, _
                      ByRef ProductTypes As GCollectionGCriteria, _
                      ByRef CustomerTypes As GCollectionGCriteria, _
                      ByRef Validities As GCollectionGCriteria, _
                      ByRef PGs As GCollectionGCriteria, _
                      ByRef CCs As GCollectionGCriteria, _
                      ByRef DateDeb As GBDate, _
                      ByRef DateEnd As GBDate, _
                      ByRef calendarcode As GBString)
        ' FRHNow joins the ELEdit caption, the current date and time from Now() and, after " - ",
        ' the active season label.
        GRCI.CR.FFormulas(0) = "FRHNow='" + GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELEdit)) + " " + Now() + " - " + GBasicGBGlobal_definst.GB.VBtoCR(GBasicGBGlobal_definst.GB.ActiveSeasonLabel) + "'"
        ' The editing company appears as its name followed by its code in parentheses, for example
        ' "Name (C1)". The company-list caption in slot 2 is not passed through VBtoCR, but the
        ' list itself is.
        GRCI.CR.FFormulas(1) = "FRHEditComp='" + Company.Name.VBtoCR + " (" + Company.Code.VBtoCR + ")'"
        GRCI.CR.FFormulas(2) = "FRHCompany='" + MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHCompany) + " " + GBasicGBGlobal_definst.GB.VBtoCR(companys) + "'"
        ' Without a calendar, slots 3 and 4 hold the begin and end dates, with captions padded by
        ' Tabul to TABUC and TABUP. With a calendar, slot 3 holds the calendar code and slot 4 is
        ' not written here.
        If (calendarcode Is Nothing) Then
            GRCI.CR.FFormulas(3) = "FRHBeginDate='" + GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELBeginDate), TABUC) + ": " + DateDeb.DateFormatString + "'"
            GRCI.CR.FFormulas(4) = "FRHEndDate='" + GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELEndDate), TABUP) + ": " + DateEnd.DateFormatString + "'"
        Else
            GRCI.CR.FFormulas(3) = "FRHBeginDate='" + GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELCalendar), TABUC) + ": " + calendarcode.Value + "'"
        End If

        'titre du rapport
        ClearReportFilter()
        ' ClearReportFilter runs first. Each MakeReportFilter call then receives a caption padded
        ' to TABUC and followed by ": ", together with one criterion collection, in this order:
        ' code, name, surname, client type, badge, card, ticket, unit, product type, customer
        ' type, validity, price group, contract customer.
        MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHCode), TABUC) & ": ", Codes)
        MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHName), TABUC) & ": ", Names)
        MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHSurname), TABUC) & ": ", Surnames)
        MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHType), TABUC) & ": ", Types)
        MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHBadge), TABUC) & ": ", Badges)
        MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHCard), TABUC) & ": ", Cards)
        MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHTicket), TABUC) & ": ", Tickets)
        MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHUnit), TABUC) & ": ", Units)
        MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHProductType), TABUC) & ": ", ProductTypes)
        MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHCustomerType), TABUC) & ": ", CustomerTypes)
        MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHValidity), TABUC) & ": ", Validities)
        MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHPG), TABUC) & ": ", PGs)
        MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDSaleHisto, Label.ELHCC), TABUC) & ": ", CCs)
    End Sub

    ''' <summary>
    ''' Returns WHERE conditions that tie a second more-info row, alias MI1, to the same sale
    ''' operation, require its MoreInfoCode to be 'LCARD', and restrict MI1.Info by the card
    ''' criteria. The caller must add ClientSaleMoreInfo AS MI1 to its FROM list; MakeWithBadge does
    ''' so in each part whenever Cards is not Nothing.
    ''' </summary>
    Private Function MakeCardLimitForBadges(ByVal Cards As GCollectionGCriteria) As String
        Dim req As String

        req = " AND S.CompanyCode=MI1.ClientSaleOperation_CompanyCode"
        req = req & " AND S.CashState_InternalRef=MI1.ClientSaleOperation_CashStateRef"
        req = req & " AND S.InternalRef=MI1.ClientSaleOperation_InternalRef"
        req = req & " AND MI1.MoreInfoCode='LCARD'"
        req = req & GGlobal.MakeLimit(Cards, "MI1.Info")

        Return req
    End Function

    ''' <summary>
    ''' Returns the join text placed right after "Client AS C" in a FROM list, or an empty string
    ''' when no family grouping or criterion is requested; IsFamily applies the same conditions. The
    ''' Member join is INNER only when family criteria exist and all of them have Egality set, and
    ''' LEFT otherwise. Family is joined with INNER inside the Member join whenever any level groups
    ''' by family name. All three levels are checked whatever NbGrp is.
    ''' </summary>
    Private Overloads Function AddFamilyFrom(ByVal grp1 As EJounalGrpCriteria, _
                                          ByVal grp2 As EJounalGrpCriteria, _
                                          ByVal grp3 As EJounalGrpCriteria, _
                                          ByVal Families As GCollectionGCriteria) As String

        Dim req As String = ""
        Dim UseFamily As Boolean = Not (Families Is Nothing)
        Dim inner As Boolean = UseFamily
        Dim crit As GCriteria

        If (UseFamily) Then
            ' A single criterion with Egality False is enough to switch the join to LEFT. An empty
            ' collection keeps INNER, because the loop never runs.
            For Each crit In Families
                If Not (crit.Egality.Value) Then
                    inner = False
                End If
            Next
        End If

        If (grp1 = EJounalGrpCriteria.EJGCFamilyCode Or _
            grp2 = EJounalGrpCriteria.EJGCFamilyCode Or _
            grp3 = EJounalGrpCriteria.EJGCFamilyCode Or _
            UseFamily) Then
            If (inner) Then
                req = " INNER"
            Else
                req = " LEFT"
            End If

            req = req & " JOIN Member AS M"
            ' Example: Families holding only equality criteria, with grp1 set to family name,
            ' gives " INNER JOIN Member AS M INNER JOIN Family AS F ON M.Family_Code = F.Code AND
            ' M.CompanyCode = F.CompanyCode ON (C.Code = M.Client_Code AND C.CompanyCode =
            ' M.CompanyCode)". This is the nested form, where the Member condition comes after the
            ' inner Family join.
            If (grp1 = EJounalGrpCriteria.EJGCFamilyName Or _
                grp2 = EJounalGrpCriteria.EJGCFamilyName Or _
                grp3 = EJounalGrpCriteria.EJGCFamilyName) Then
                'famille en meme temps que le nom
                req = req & " INNER JOIN Family AS F ON M.Family_Code = F.Code AND M.CompanyCode = F.CompanyCode"
            End If

            req = req & " ON (C.Code = M.Client_Code AND C.CompanyCode = M.CompanyCode)"
        ElseIf (grp1 = EJounalGrpCriteria.EJGCFamilyName Or _
                grp2 = EJounalGrpCriteria.EJGCFamilyName Or _
                grp3 = EJounalGrpCriteria.EJGCFamilyName) Then
            'famille seule
            req = req & " LEFT JOIN Member AS M INNER JOIN Family AS F ON M.Family_Code = F.Code AND M.CompanyCode = F.CompanyCode ON (C.Code = M.Client_Code AND C.CompanyCode = M.CompanyCode )"
        End If

        Return req
    End Function

    ''' <summary>
    ''' True whenever AddFamilyFrom would add a join: a level grouping by family code or family name
    ''' on any of the three levels, whatever NbGrp is, or a non-Nothing Families collection. Make
    ''' uses it to refuse family reports on Access.
    ''' </summary>
    Private Overloads Function IsFamily(ByVal grp1 As EJounalGrpCriteria, _
                                          ByVal grp2 As EJounalGrpCriteria, _
                                          ByVal grp3 As EJounalGrpCriteria, _
                                          ByVal Families As GCollectionGCriteria) As Boolean

        Dim UseFamily As Boolean = Not (Families Is Nothing)

        If (grp1 = EJounalGrpCriteria.EJGCFamilyCode Or _
            grp2 = EJounalGrpCriteria.EJGCFamilyCode Or _
            grp3 = EJounalGrpCriteria.EJGCFamilyCode Or _
            UseFamily) Then
            Return True
        ElseIf (grp1 = EJounalGrpCriteria.EJGCFamilyName Or _
                grp2 = EJounalGrpCriteria.EJGCFamilyName Or _
                grp3 = EJounalGrpCriteria.EJGCFamilyName) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' True only when badges and cards are both requested, each through a grouping level or a
    ''' non-Nothing criterion. A badge grouping on grp1 with a card criterion gives True; a badge
    ''' grouping alone gives False.
    ''' </summary>
    Private Function IsBadgeAndCard(ByVal grp1 As EJounalGrpCriteria, _
                                            ByVal grp2 As EJounalGrpCriteria, _
                                            ByVal grp3 As EJounalGrpCriteria, _
                                            ByVal Badges As GCollectionGCriteria, _
                                            ByVal Cards As GCollectionGCriteria) As Boolean
        Dim isBadge As Boolean = False
        Dim isCard As Boolean = False

        If (grp1 = EJounalGrpCriteria.EJGCNumBadge Or _
            grp2 = EJounalGrpCriteria.EJGCNumBadge Or _
            grp3 = EJounalGrpCriteria.EJGCNumBadge Or _
            Not (Badges Is Nothing)) Then
            'on demande un badge
            isBadge = True
        End If
        If (grp1 = EJounalGrpCriteria.EJGCNumCard Or _
            grp2 = EJounalGrpCriteria.EJGCNumCard Or _
            grp3 = EJounalGrpCriteria.EJGCNumCard Or _
            Not (Cards Is Nothing)) Then
            'on demande une carte
            isCard = True
        End If

        Return (isBadge And isCard)
    End Function

    ''' <summary>
    ''' Builds a UNION of up to three aggregated queries over ClientSaleOperation S joined to Client
    ''' C. Part one takes sales whose 'CTNUM' more-info value matches a BadgeHisto badge of the same
    ''' client and company, with serial and validity taken from the badge history. Part two takes
    ''' 'CTNUM' values with no such match. Part three, added only when Badges is Nothing, takes
    ''' sales with no 'CTNUM' row at all. Every part selects the same columns in the same order, and
    ''' the result is sorted by ticket code, then usage, both descending.
    ''' </summary>
    Private Function MakeWithBadge(ByVal CompanyCode As GBString, _
                                    ByVal calendarcode As GBString, _
                                    ByVal grp1 As EJounalGrpCriteria, _
                                    ByVal grp2 As EJounalGrpCriteria, _
                                    ByVal grp3 As EJounalGrpCriteria, _
                                    ByVal NbGrp As Short, _
                                    ByVal Badges As GCollectionGCriteria, _
                                    ByVal Cards As GCollectionGCriteria, _
                                    ByVal DateDeb As GBDate, _
                                    ByVal DateEnd As GBDate, _
                                    ByVal reqPeriods As String, _
                                    ByRef reqLimits As String, _
                                    ByVal Families As GCollectionGCriteria) As String
        'requete pour les badges connus dans la table des badges
        Dim req As String
        ' hasCard adds the MI1 alias and the MakeCardLimitForBadges conditions to every part, so a
        ' card criterion also narrows badge rows.
        Dim hasCard As Boolean

        req = ""
        hasCard = Not (Cards Is Nothing)

        req = req & "(SELECT S.TicketCompanyCode, S.TicketCode, S.TicketMinUnit"
        req = req & ", S.TicketUsage, S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
        ' In the more-info parts, quantity is the sum of MI.Quantity and the amount sums price
        ' times quantity. Price 10 with more-info quantities 2 and 3 gives quantity 5 and amount
        ' 50.
        req = req & ", SUM(MI.Quantity) AS Quantity"
        req = req & ", SUM((S.TicketPrice)*(MI.Quantity)) AS SAmount"
        req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
        ' AccountingDate is selected and grouped only when a calendar is used or a level groups by
        ' date, the two cases in which Make or FillData reads it. The same test guards both the
        ' SELECT and the GROUP BY, so the two stay consistent.
        If Not (calendarcode Is Nothing) Or _
           grp1 = EJounalGrpCriteria.EJGCDate Or _
           grp2 = EJounalGrpCriteria.EJGCDate Or _
           grp3 = EJounalGrpCriteria.EJGCDate Then
            req = req & ",S.AccountingDate AS AccountingDate"
        End If
        ' ESNBadgeHisto makes badge and card levels read from H, the badge-history table in this
        ' part's FROM list.
        req = req & Regroup(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNBadgeHisto)

        ' The family join text follows Client AS C directly, so its ON clause binds to C; a table
        ' listed after it, such as MI1, stays a plain comma join.
        req = req & " FROM ClientSaleOperation AS S, ClientSaleMoreInfo AS MI,BadgeHisto AS H, Client AS C" + AddFamilyFrom(grp1, grp2, grp3, Families)
        If (hasCard) Then
            'il faut filtrer par carte
            req = req & ", ClientSaleMoreInfo AS MI1"
        End If
        ' VBtoSQLEgal supplies the comparison and value for the company. Sales are linked to
        ' clients by company and client code, and to their more-info rows by company code,
        ' cash-state reference and internal reference.
        req = req & " WHERE S.TicketCompanyCode" & CompanyCode.VBtoSQLEgal
        req = req & " AND S.CompanyCode=C.CompanyCode"
        req = req & " AND S.ClientCode=C.Code"
        req = req & " AND S.CompanyCode=MI.ClientSaleOperation_CompanyCode"
        req = req & " AND S.CashState_InternalRef=MI.ClientSaleOperation_CashStateRef"
        req = req & " AND S.InternalRef=MI.ClientSaleOperation_InternalRef"
        ' 'CTNUM' selects the more-info rows whose Info holds the value compared with H.NumBadge
        ' and with the badge criteria.
        req = req & " AND MI.MoreInfoCode='CTNUM'"
        req = req & " AND S.CompanyCode = H.CompanyCode"
        req = req & " AND S.ClientCode = H.Client_Code"
        req = req & " AND " & MI_Info & "=H.NumBadge"
        ' Without a calendar, accounting dates are bounded inclusively by DateDeb and DateEnd,
        ' formatted for the current database type. With a calendar, the period fragment from
        ' MakeTMPPeriods replaces both bounds.
        If (calendarcode Is Nothing) Then
            req = req & " AND S.AccountingDate >= " & DateDeb.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
            req = req & " AND S.AccountingDate <= " & DateEnd.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
        Else
            req = req & reqPeriods
        End If
        req = req & reqLimits
        ' Badge criteria restrict the more-info value MI_Info and are added after the shared
        ' limits.
        req = req & GGlobal.MakeLimit(Badges, MI_Info)
        If (hasCard) Then
            req = req & MakeCardLimitForBadges(Cards)
        End If

        ' Grouping includes the cash-state and internal references, so rows of different sale
        ' operations are never summed together. Each result row aggregates the more-info rows of
        ' one operation for one set of grouping values.
        req = req & " GROUP BY S.TicketCompanyCode, S.TicketCode"
        req = req & ", S.TicketMinUnit, S.TicketUsage"
        req = req & ", S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
        req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
        If Not (calendarcode Is Nothing) Or _
           grp1 = EJounalGrpCriteria.EJGCDate Or _
           grp2 = EJounalGrpCriteria.EJGCDate Or _
           grp3 = EJounalGrpCriteria.EJGCDate Then
            req = req & ",S.AccountingDate"
        End If

        req = req & RegroupBy(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNBadgeHisto)

        ' UNION rather than UNION ALL, so identical rows produced by different parts are merged.
        req = req & ") UNION "

        req = req & "(SELECT S.TicketCompanyCode, S.TicketCode, S.TicketMinUnit"
        req = req & ", S.TicketUsage, S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
        req = req & ", SUM(MI.Quantity) AS Quantity"
        req = req & ", SUM((S.TicketPrice)*(MI.Quantity)) AS SAmount"
        req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
        If Not (calendarcode Is Nothing) Or _
           grp1 = EJounalGrpCriteria.EJGCDate Or _
           grp2 = EJounalGrpCriteria.EJGCDate Or _
           grp3 = EJounalGrpCriteria.EJGCDate Then
            req = req & ",S.AccountingDate AS AccountingDate"
        End If
        ' ESNMoreInfo takes the serial from MI_Info and sets BValid to -2, so badge or card levels
        ' in this part have no badge-history data.
        req = req & Regroup(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNMoreInfo)

        req = req & " FROM ClientSaleOperation AS S, ClientSaleMoreInfo AS MI, Client AS C" + AddFamilyFrom(grp1, grp2, grp3, Families)
        If (hasCard) Then
            req = req & ", ClientSaleMoreInfo AS MI1"
        End If
        req = req & " WHERE S.TicketCompanyCode" & CompanyCode.VBtoSQLEgal
        req = req & " AND S.CompanyCode=C.CompanyCode"
        req = req & " AND S.ClientCode=C.Code"
        req = req & " AND S.CompanyCode = MI.ClientSaleOperation_CompanyCode"
        req = req & " AND S.CashState_InternalRef=MI.ClientSaleOperation_CashStateRef"
        req = req & " AND S.InternalRef=MI.ClientSaleOperation_InternalRef"
        req = req & " AND MI.MoreInfoCode='CTNUM'"
        ' NOT EXISTS keeps part two apart from part one for each more-info row: a value that
        ' matches any badge-history entry of the client is left to part one.
        req = req & " AND NOT EXISTS (SELECT * FROM BadgeHisto AS H "
        req = req & "WHERE S.CompanyCode=H.CompanyCode AND S.ClientCode=H.Client_Code "
        req = req & " AND " & MI_Info & "=H.NumBadge)"
        If (calendarcode Is Nothing) Then
            req = req & " AND S.AccountingDate >= " & DateDeb.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
            req = req & " AND S.AccountingDate <= " & DateEnd.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
        Else
            req = req & reqPeriods
        End If
        req = req & reqLimits
        req = req & GGlobal.MakeLimit(Badges, MI_Info)
        If (hasCard) Then
            req = req & MakeCardLimitForBadges(Cards)
        End If

        req = req & " GROUP BY S.TicketCompanyCode, S.TicketCode"
        req = req & ", S.TicketMinUnit, S.TicketUsage"
        req = req & ", S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
        req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
        If Not (calendarcode Is Nothing) Or _
           grp1 = EJounalGrpCriteria.EJGCDate Or _
           grp2 = EJounalGrpCriteria.EJGCDate Or _
           grp3 = EJounalGrpCriteria.EJGCDate Then
            req = req & ",S.AccountingDate"
        End If
        req = req & RegroupBy(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNMoreInfo)
        req = req & ")"

        ' The part without more-info data is added only when there are no badge criteria. Its
        ' quantity and amount come from S.TicketQuantity and S.Amount, and its serial columns are
        ' NULL.
        If (Badges Is Nothing) Then
            req = req & " UNION "
            req = req & "(SELECT S.TicketCompanyCode, S.TicketCode, S.TicketMinUnit"
            req = req & ", S.TicketUsage, S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
            req = req & ", SUM(S.TicketQuantity) AS Quantity"
            req = req & ", SUM(S.Amount) AS SAmount"
            req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
            If Not (calendarcode Is Nothing) Or _
               grp1 = EJounalGrpCriteria.EJGCDate Or _
               grp2 = EJounalGrpCriteria.EJGCDate Or _
               grp3 = EJounalGrpCriteria.EJGCDate Then
                req = req & ",S.AccountingDate AS AccountingDate"
            End If
            req = req & Regroup(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNNull)

            req = req & " FROM ClientSaleOperation AS S, Client AS C" + AddFamilyFrom(grp1, grp2, grp3, Families)
            If (hasCard) Then
                req = req & ", ClientSaleMoreInfo AS MI1"
            End If
            req = req & " WHERE S.TicketCompanyCode" & CompanyCode.VBtoSQLEgal
            req = req & " AND S.CompanyCode=C.CompanyCode"
            req = req & " AND S.ClientCode=C.Code"
            req = req & " AND NOT EXISTS (SELECT MI.Info FROM ClientSaleMoreInfo AS MI"
            req = req & " WHERE S.CompanyCode = MI.ClientSaleOperation_CompanyCode"
            req = req & " AND S.CashState_InternalRef=MI.ClientSaleOperation_CashStateRef"
            req = req & " AND S.InternalRef=MI.ClientSaleOperation_InternalRef"
            req = req & " AND MI.MoreinfoCode='CTNUM'"
            ' Here the badge limit sits inside the NOT EXISTS subquery, whose MI alias is local to
            ' that subquery.
            req = req & GGlobal.MakeLimit(Badges, MI_Info) & ")"
            If (calendarcode Is Nothing) Then
                req = req & " AND S.AccountingDate >= " & DateDeb.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
                req = req & " AND S.AccountingDate <= " & DateEnd.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
            Else
                req = req & reqPeriods
            End If
            If (hasCard) Then
                req = req & MakeCardLimitForBadges(Cards)
            End If
            req = req & reqLimits
            req = req & " GROUP BY S.TicketCompanyCode, S.TicketCode"
            req = req & ", S.TicketMinUnit, S.TicketUsage"
            req = req & ", S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
            req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
            If Not (calendarcode Is Nothing) Or _
               grp1 = EJounalGrpCriteria.EJGCDate Or _
               grp2 = EJounalGrpCriteria.EJGCDate Or _
               grp3 = EJounalGrpCriteria.EJGCDate Then
                req = req & ",S.AccountingDate"
            End If

            req = req & RegroupBy(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNNull)
            req = req & ")"
            'fin de l'union - tickets non affectes
        End If

        ' The ordering applies to the whole UNION, and Make reads the rows in this order.
        req = req & " ORDER BY S.TicketCode DESC,S.TicketUsage DESC"

        Return req
    End Function
    'fin demande avec badge

    Private Function MakeWithCard(ByVal CompanyCode As GBString, _
                                    ByVal calendarcode As GBString, _
                                    ByVal grp1 As EJounalGrpCriteria, _
                                    ByVal grp2 As EJounalGrpCriteria, _
                                    ByVal grp3 As EJounalGrpCriteria, _
                                    ByVal NbGrp As Short, _
                                    ByVal Cards As GCollectionGCriteria, _
                                    ByVal DateDeb As GBDate, _
                                    ByVal DateEnd As GBDate, _
                                    ByVal reqPeriods As String, _
                                    ByVal reqLimits As String, _
                                    ByVal Families As GCollectionGCriteria) As String

        ' Mirrors MakeWithBadge, with MoreInfoCode 'LCARD' in place of 'CTNUM' and the card
        ' criteria applied to MI_Info. Card values that match a BadgeHisto badge number take the
        ' badge-history serial and validity, the others take the more-info value, and sales with
        ' no 'LCARD' row are added only when Cards is Nothing. There is no MI1 join, because the
        ' card value is read from MI itself.
        Dim req As String

        req = "(SELECT S.TicketCompanyCode, S.TicketCode, S.TicketMinUnit"
        req = req & ", S.TicketUsage, S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
        req = req & ", SUM(MI.Quantity) AS Quantity"
        req = req & ", SUM((S.TicketPrice)*(MI.Quantity)) AS SAmount"
        req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
        If Not (calendarcode Is Nothing) Or _
           grp1 = EJounalGrpCriteria.EJGCDate Or _
           grp2 = EJounalGrpCriteria.EJGCDate Or _
           grp3 = EJounalGrpCriteria.EJGCDate Then
            req = req & ",S.AccountingDate AS AccountingDate"
        End If
        req = req & Regroup(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNBadgeHisto)

        req = req & " FROM ClientSaleOperation AS S, ClientSaleMoreInfo AS MI,"
        req = req & "BadgeHisto AS H, Client AS C" + AddFamilyFrom(grp1, grp2, grp3, Families)
        req = req & " WHERE S.TicketCompanyCode" & CompanyCode.VBtoSQLEgal
        req = req & " AND S.CompanyCode=C.CompanyCode"
        req = req & " AND S.ClientCode=C.Code"
        req = req & " AND S.CompanyCode=MI.ClientSaleOperation_CompanyCode"
        req = req & " AND S.CashState_InternalRef=MI.ClientSaleOperation_CashStateRef"
        req = req & " AND S.InternalRef=MI.ClientSaleOperation_InternalRef"
        ' 'LCARD' selects the more-info rows whose Info is compared with BadgeHisto and with the
        ' card criteria.
        req = req & " AND MI.MoreInfoCode='LCARD'"
        req = req & " AND S.CompanyCode = H.CompanyCode"
        req = req & " AND S.ClientCode = H.Client_Code"
        req = req & " AND " & MI_Info & "=H.NumBadge"
        If (calendarcode Is Nothing) Then
            req = req & " AND S.AccountingDate >= " & DateDeb.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
            req = req & " AND S.AccountingDate <= " & DateEnd.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
        Else
            req = req & reqPeriods
        End If
        req = req & reqLimits
        ' Card criteria restrict MI_Info in both more-info parts, after the shared limits.
        req = req & GGlobal.MakeLimit(Cards, MI_Info)
        req = req & " GROUP BY S.TicketCompanyCode, S.TicketCode"
        req = req & ", S.TicketMinUnit, S.TicketUsage"
        req = req & ", S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
        req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
        If Not (calendarcode Is Nothing) Or _
           grp1 = EJounalGrpCriteria.EJGCDate Or _
           grp2 = EJounalGrpCriteria.EJGCDate Or _
           grp3 = EJounalGrpCriteria.EJGCDate Then
            req = req & ",S.AccountingDate"
        End If

        req = req & RegroupBy(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNBadgeHisto)

        req = req & ") UNION "

        req = req & "(SELECT S.TicketCompanyCode, S.TicketCode, S.TicketMinUnit"
        req = req & ", S.TicketUsage, S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
        req = req & ", SUM(MI.Quantity) AS Quantity"
        req = req & ", SUM((S.TicketPrice)*(MI.Quantity)) AS SAmount"
        req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
        If Not (calendarcode Is Nothing) Or _
           grp1 = EJounalGrpCriteria.EJGCDate Or _
           grp2 = EJounalGrpCriteria.EJGCDate Or _
           grp3 = EJounalGrpCriteria.EJGCDate Then
            req = req & ",S.AccountingDate AS AccountingDate"
        End If
        req = req & Regroup(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNMoreInfo)

        req = req & " FROM ClientSaleOperation AS S, ClientSaleMoreInfo AS MI, Client AS C" + AddFamilyFrom(grp1, grp2, grp3, Families)
        req = req & " WHERE S.TicketCompanyCode" & CompanyCode.VBtoSQLEgal
        req = req & " AND S.CompanyCode=C.CompanyCode"
        req = req & " AND S.ClientCode=C.Code"
        req = req & " AND S.CompanyCode = MI.ClientSaleOperation_CompanyCode"
        req = req & " AND S.CashState_InternalRef=MI.ClientSaleOperation_CashStateRef"
        req = req & " AND S.InternalRef=MI.ClientSaleOperation_InternalRef"
        req = req & " AND MI.MoreInfoCode='LCARD'"
        req = req & " AND NOT EXISTS (SELECT * FROM BadgeHisto AS H "
        req = req & "WHERE S.CompanyCode=H.CompanyCode AND S.ClientCode=H.Client_Code "
        req = req & " AND " & MI_Info & "=H.NumBadge)"
        If (calendarcode Is Nothing) Then
            req = req & " AND S.AccountingDate >= " & DateDeb.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
            req = req & " AND S.AccountingDate <= " & DateEnd.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
        Else
            req = req & reqPeriods
        End If
        req = req & reqLimits
        req = req & GGlobal.MakeLimit(Cards, MI_Info)
        req = req & " GROUP BY S.TicketCompanyCode, S.TicketCode"
        req = req & ", S.TicketMinUnit, S.TicketUsage"
        req = req & ", S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
        req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
        If Not (calendarcode Is Nothing) Or _
           grp1 = EJounalGrpCriteria.EJGCDate Or _
           grp2 = EJounalGrpCriteria.EJGCDate Or _
           grp3 = EJounalGrpCriteria.EJGCDate Then
            req = req & ",S.AccountingDate"
        End If
        req = req & RegroupBy(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNMoreInfo)
        req = req & ")"

        ' Without card criteria, sales lacking any 'LCARD' row are added with NULL serial and
        ' validity, quantity from S.TicketQuantity and amount from S.Amount.
        If (Cards Is Nothing) Then
            req = req & " UNION "
            req = req & "(SELECT S.TicketCompanyCode, S.TicketCode, S.TicketMinUnit"
            req = req & ", S.TicketUsage, S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
            req = req & ", SUM(S.TicketQuantity) AS Quantity"
            req = req & ", SUM(S.Amount) AS SAmount"
            req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
            If Not (calendarcode Is Nothing) Or _
               grp1 = EJounalGrpCriteria.EJGCDate Or _
               grp2 = EJounalGrpCriteria.EJGCDate Or _
               grp3 = EJounalGrpCriteria.EJGCDate Then
                req = req & ",S.AccountingDate AS AccountingDate"
            End If
            req = req & Regroup(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNNull)

            req = req & " FROM ClientSaleOperation AS S, Client AS C" + AddFamilyFrom(grp1, grp2, grp3, Families)
            req = req & " WHERE S.TicketCompanyCode" & CompanyCode.VBtoSQLEgal
            req = req & " AND S.CompanyCode=C.CompanyCode"
            req = req & " AND S.ClientCode=C.Code"
            req = req & " AND NOT EXISTS (SELECT MI.Info FROM ClientSaleMoreInfo AS MI"
            req = req & " WHERE S.CompanyCode = MI.ClientSaleOperation_CompanyCode"
            req = req & " AND S.CashState_InternalRef=MI.ClientSaleOperation_CashStateRef"
            req = req & " AND S.InternalRef=MI.ClientSaleOperation_InternalRef"
            req = req & " AND MI.MoreinfoCode='LCARD'"
            req = req & GGlobal.MakeLimit(Cards, MI_Info) & ")"
            If (calendarcode Is Nothing) Then
                req = req & " AND S.AccountingDate >= " & DateDeb.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
                req = req & " AND S.AccountingDate <= " & DateEnd.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
            Else
                req = req & reqPeriods
            End If
            req = req & reqLimits
            req = req & " GROUP BY S.TicketCompanyCode, S.TicketCode"
            req = req & ", S.TicketMinUnit, S.TicketUsage"
            req = req & ", S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
            req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
            If Not (calendarcode Is Nothing) Or _
               grp1 = EJounalGrpCriteria.EJGCDate Or _
               grp2 = EJounalGrpCriteria.EJGCDate Or _
               grp3 = EJounalGrpCriteria.EJGCDate Then
                req = req & ",S.AccountingDate"
            End If

            req = req & RegroupBy(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNNull)
            req = req & ")"
            'fin de l'union - tickets non affectes
        End If

        req = req & " ORDER BY S.TicketCode DESC,S.TicketUsage DESC"

        Return req
    End Function

    ''' <summary>
    ''' Make uses this builder when no badge or card is involved. It is a UNION of sales with
    ''' 'CTNUM' more-info rows, whose quantities are summed from MI.Quantity, and sales with none,
    ''' which use S.TicketQuantity and S.Amount. Both parts share the same fixed column list, which
    ''' keeps the UNION aligned.
    ''' </summary>
    Private Function MakeWithoutBadge(ByRef CompanyCode As GBString, _
                                        ByRef calendarcode As GBString, _
                                        ByRef grp1 As EJounalGrpCriteria, _
                                        ByRef grp2 As EJounalGrpCriteria, _
                                        ByRef grp3 As EJounalGrpCriteria, _
                                        ByRef NbGrp As Short, _
                                        ByRef Badges As GCollectionGCriteria, _
                                        ByRef Cards As GCollectionGCriteria, _
                                        ByRef DateDeb As GBDate, _
                                        ByRef DateEnd As GBDate, _
                                        ByRef reqPeriods As String, _
                                        ByRef reqLimits As String, _
                                        ByVal Families As GCollectionGCriteria) As String

        Dim req As String

        req = "(SELECT S.TicketCompanyCode, S.TicketCode, S.TicketMinUnit"
        req = req & ", S.TicketUsage, S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
        req = req & ", SUM(MI.Quantity) AS Quantity"
        req = req & ", SUM((S.TicketPrice)*(MI.Quantity)) AS SAmount"
        req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
        If Not (calendarcode Is Nothing) Or _
           grp1 = EJounalGrpCriteria.EJGCDate Or _
           grp2 = EJounalGrpCriteria.EJGCDate Or _
           grp3 = EJounalGrpCriteria.EJGCDate Then
            req = req & ",S.AccountingDate AS AccountingDate"
        End If
        ' ESNNone matches no case in Regroup or RegroupBy, so a badge or card level would add no
        ' column here; Make sends such groupings to the other builders.
        req = req & Regroup(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNNone)

        req = req + " FROM ClientSaleOperation AS S, ClientSaleMoreInfo AS MI, Client AS C" + AddFamilyFrom(grp1, grp2, grp3, Families)

        req = req & " WHERE S.TicketCompanyCode" & CompanyCode.VBtoSQLEgal
        req = req & " AND S.CompanyCode=C.CompanyCode"
        req = req & " AND S.ClientCode=C.Code"
        req = req & " AND S.CompanyCode=MI.ClientSaleOperation_CompanyCode"
        req = req & " AND S.CashState_InternalRef=MI.ClientSaleOperation_CashStateRef"
        req = req & " AND S.InternalRef=MI.ClientSaleOperation_InternalRef"
        req = req & " AND MI.MoreInfoCode='CTNUM'"
        If (calendarcode Is Nothing) Then
            req = req & " AND S.AccountingDate >= " & DateDeb.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
            req = req & " AND S.AccountingDate <= " & DateEnd.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
        Else
            req = req & reqPeriods
        End If
        req = req & reqLimits
        ' Badge criteria restrict the more-info value in part one, after the shared limits.
        req = req & GGlobal.MakeLimit(Badges, MI_Info)

        req = req & " GROUP BY S.TicketCompanyCode, S.TicketCode"
        ' The GROUP BY lists TicketPrice before TicketUsage, unlike the other parts; column order
        ' in a GROUP BY does not change the groups.
        req = req & ", S.TicketMinUnit, S.TicketPrice, S.TicketUsage"
        req = req & ", S.PriceGroupCode, S.TicketLabel, S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
        If Not (calendarcode Is Nothing) Or _
           grp1 = EJounalGrpCriteria.EJGCDate Or _
           grp2 = EJounalGrpCriteria.EJGCDate Or _
           grp3 = EJounalGrpCriteria.EJGCDate Then
            req = req & ",S.AccountingDate"
        End If

        req = req & RegroupBy(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNNone)

        req = req & ") UNION "

        req = req & "(SELECT S.TicketCompanyCode, S.TicketCode, S.TicketMinUnit"
        req = req & ", S.TicketUsage, S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
        req = req & ", SUM(S.TicketQuantity) AS Quantity"
        req = req & ", SUM(S.Amount) AS SAmount"
        req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
        If Not (calendarcode Is Nothing) Or _
           grp1 = EJounalGrpCriteria.EJGCDate Or _
           grp2 = EJounalGrpCriteria.EJGCDate Or _
           grp3 = EJounalGrpCriteria.EJGCDate Then
            req = req & ",S.AccountingDate AS AccountingDate"
        End If
        req = req & Regroup(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNNone)

        req = req + " FROM ClientSaleOperation AS S, Client AS C" + AddFamilyFrom(grp1, grp2, grp3, Families)
        If Not (Badges Is Nothing) Then
            req = req & ", BadgeHisto AS H"
        End If
        req = req & " WHERE S.TicketCompanyCode" & CompanyCode.VBtoSQLEgal
        req = req & " AND S.CompanyCode=C.CompanyCode"
        req = req & " AND S.ClientCode=C.Code"
        ' When Badges is not Nothing, part two joins BadgeHisto by client and company, and its NOT
        ' EXISTS test then excludes only sales whose 'CTNUM' value matches one of those badge
        ' numbers.
        If Not (Badges Is Nothing) Then
            req = req & " AND S.CompanyCode=H.CompanyCode"
            req = req & " AND S.ClientCode=H.Client_Code"
        End If
        ' Part two keeps the sales for which the NOT EXISTS subquery finds no 'CTNUM' more-info
        ' row.
        req = req & " AND NOT EXISTS (SELECT MI.Info FROM ClientSaleMoreInfo AS MI"
        req = req & " WHERE S.CompanyCode = MI.ClientSaleOperation_CompanyCode"
        req = req & " AND S.CashState_InternalRef=MI.ClientSaleOperation_CashStateRef"
        req = req & " AND S.InternalRef=MI.ClientSaleOperation_InternalRef"
        req = req & " AND MI.MoreinfoCode='CTNUM'"
        If Not (Badges Is Nothing) Then
            req = req & " AND " & MI_Info & "=H.NumBadge"
        End If
        req = req & ")"
        If (calendarcode Is Nothing) Then
            req = req & " AND S.AccountingDate >= " & DateDeb.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
            req = req & " AND S.AccountingDate <= " & DateEnd.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
        Else
            req = req & reqPeriods
        End If
        req = req & reqLimits

        req = req & " GROUP BY S.TicketCompanyCode, S.TicketCode"
        req = req & ", S.TicketMinUnit, S.TicketUsage"
        req = req & ", S.TicketPrice, S.PriceGroupCode, S.TicketLabel"
        req = req & ", S.Voucher, S.RateTax, S.CashState_InternalRef, S.InternalRef"
        If Not (calendarcode Is Nothing) Or _
           grp1 = EJounalGrpCriteria.EJGCDate Or _
           grp2 = EJounalGrpCriteria.EJGCDate Or _
           grp3 = EJounalGrpCriteria.EJGCDate Then
            req = req & ",S.AccountingDate"
        End If

        req = req & RegroupBy(NbGrp, grp1, grp2, grp3, ESerialNumber.ESNNone)
        req = req & ")"

        req = req & " ORDER BY S.TicketCode DESC,S.TicketUsage DESC"

        'fin demande sans badge

        Return req
    End Function

    ''' <summary>
    ''' Maps a badge validity flag to the record state: True gives EVSValid and False gives
    ''' EVSBlocked. IIf returns an Object, so CInt converts it, and the return converts that integer
    ''' back to the enum.
    ''' </summary>
    Private Function BValid(ByVal Valid As Boolean) As EValidState
        Return CInt(IIf(Valid, EValidState.EVSValid, EValidState.EVSBlocked))
    End Function

End Class
