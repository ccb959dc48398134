' Builds the miles-history report by running one UNION query, filtering and converting its rows,
' and storing each kept row as a GRMileHisto record after the old records are cleared.
' MakeRequest, MakeGenericRequest, MakeManualAndInitialMilesRequest and the two RegroupBy
' overloads assemble that SQL so that every UNION part selects the same columns in the same order.
' Make fills up to three grouping columns per row through FillData, which looks up labels in the
' Col2, Col4 and Col6 lists this object keeps between calls. Header and Edit then set the report
' formulas, choose the report file and start it. Make, Header and Edit all work on the shared
' GGlobal.GRCI.CR object, and Make also sets its PNumBadge parameter there.
Option Strict Off
Option Explicit On

Imports GData
Imports GReport
Imports GCRReport
Imports GBasic
Imports GUI
Imports GConstantes
Imports GCCLASS
Imports GGCLient
Imports GCrystal

Public Class GReportMileHisto
    Inherits Object
    '-- Title related constants
    Private Const TABU As Short = 22
    ''' <summary>
    ''' TABUP is the Tabul width for the end-date label in Header. TABUC is used for the begin-date,
    ''' calendar and every filter label.
    ''' </summary>
    Private Const TABUP As Short = 8
    Private Const TABUC As Short = 17
    '-- Historic data members
    Private Col2 As GBasic.GCollectionGBString
    ''' <summary>
    ''' Col2, Col4 and Col6 hold the label lists for the first, second and third grouping. Make
    ''' refills them through MakeColLabel, and FillData looks labels up in them by key. They are
    ''' created once in the constructor and live as long as this object.
    ''' </summary>
    Private Col4 As GBasic.GCollectionGBString
    Private Col6 As GBasic.GCollectionGBString

    ''' <summary>
    ''' Make passes these lists to MakeColLabel without creating them, so they have to exist from
    ''' construction.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Col2 = New GBasic.GCollectionGBString
        Col4 = New GBasic.GCollectionGBString
        Col6 = New GBasic.GCollectionGBString
    End Sub

    '--- Cette fonction alimente la base de données par les ligne du journal
    Public Function Make(ByRef Company As GBasic.GBString, ByRef Codes As GCollectionGCriteria, ByRef Names As GCollectionGCriteria, ByRef Surnames As GCollectionGCriteria, ByRef Types As GCollectionGCriteria, ByRef MilesCards As GCollectionGCriteria, ByRef Tickets As GCollectionGCriteria, ByRef PGs As GCollectionGCriteria, ByRef CCs As GCollectionGCriteria, ByVal TypOpe As GCollectionGCriteria, ByRef DateDeb As GBasic.GBDate, ByRef DateEnd As GBasic.GBDate, ByRef calendarcode As GBasic.GBString, ByRef grp1 As GDeclaration.EJounalMilesGrpCriteria, ByRef grp2 As GDeclaration.EJounalMilesGrpCriteria, ByRef grp3 As GDeclaration.EJounalMilesGrpCriteria, ByRef NbGrp As Short, ByRef Detail As Boolean, ByRef DetailGroup As Boolean, ByVal StatusBar As GUI.GStatusBar) As Boolean
        ' Returns False when clearing the stored rows, loading the label lists or adding a row
        ' fails. A query that succeeds but returns no result set gives True with nothing stored.
        ' With calendarcode Nothing, rows are limited to DateDeb..DateEnd; otherwise they are
        ' limited by the sale periods of that calendar. NbGrp says how many of grp1, grp2 and grp3
        ' are used.
        Dim Bool As Boolean
        Dim OK As Boolean
        Dim myResult As GBasic.GMDBResultSet
        Dim Request As String
        Dim GRMilesHisto As GRMileHisto

        myResult = Nothing
        GRMilesHisto = New GRMileHisto

        ' Previously stored rows are cleared before the new report rows are added. Make stops at
        ' once if that fails.
        OK = GGlobal.MRMileHisto.DeleteAllGRMileHisto(True)
        If Not OK Then
            Return OK
        End If

        '-- Requete initiale pour le nombre de commande
        Request = MakeRequest(Company, Codes, Names, Surnames, Types, MilesCards, Tickets, PGs, CCs, TypOpe, DateDeb, DateEnd, calendarcode, grp1, grp2, grp3, NbGrp)

        '-- Chaque ligne du resultat est depouillée
        OK = GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResultNoNbr(Request, myResult)
        ' When the query yields no result set, OK is returned unchanged, so a successful query
        ' with no result set ends Make with True.
        If Not OK Or (myResult Is Nothing) Then
            Return OK
        End If

        Dim ts As GCollectionGBString = New GCollectionGBString
        ' The MakeTs result is folded into OK through the And chain below, so a MakeTs failure
        ' also prevents any row from being read.
        OK = GGlobal.MakeTs(Company, Tickets, ts)

        ' Only the label lists for groups in use are filled. No row is read if any of these
        ' loads fails.
        OK = GGlobal.MakeColLabel(Col2, Company, grp1) And OK ' Les colonnes. A remplir par le SQL
        If NbGrp >= 2 Then
            OK = GGlobal.MakeColLabel(Col4, Company, grp2) And OK
        End If
        If NbGrp >= 3 Then
            OK = GGlobal.MakeColLabel(Col6, Company, grp3) And OK
        End If

        Try
        If OK Then
            ' Parameter field 0 starts at column 0. FillData moves it to 1, 3 or 5 when a
            ' miles-card grouping meets a non-empty serial number, so after the loop it names the
            ' last such column seen.
            GGlobal.GRCI.CR.set_ParameterFields(0, "PNumBadge;0;TRUE")

            'Period and ticket
            Dim Period As GData.GPeriod
            Dim Ticket As GData.GTicket
            Dim TicketUsage As Integer
            Dim BadgeNonExist As Boolean

            Ticket = Nothing
            ' One GPeriod serves every row. With a calendar code, FindSalePeriod refills it for
            ' each row. Without one it is never filled, so the period columns get what a newly
            ' created GPeriod holds.
            Period = New GPeriod
            BadgeNonExist = False


            ' Loops while rows remain and OK is True. A failed AddNew ends the loop and also skips
            ' MoveNext. GRMilesHisto is a single object reused for every row, so each field
            ' written below replaces the previous row's value before AddNew stores it.
            Do While Not (myResult.EOF Or Not OK)
                GRMilesHisto.Label = New GBasic.GBString
                GRMilesHisto.Label.SQLToVB(myResult.rdoColumns("TicketLabel").Value)

                ' The manual and initial part of the query selects an empty CashState_InternalRef.
                ' This flag therefore marks those rows, which get no ticket lookup and an empty
                ' Ticket column.
                BadgeNonExist = String.IsNullOrEmpty(myResult.rdoColumns("CashState_InternalRef").Value)

                ' A row is kept only when it has a label and a non-zero ticket quantity. Manual
                ' and initial rows always pass the quantity test, because their part of the query
                ' selects 1 AS TicketQuantity.
                Bool = Not (GRMilesHisto.Label Is Nothing OrElse GRMilesHisto.Label.Value = "" OrElse CDbl(myResult.rdoColumns("TicketQuantity").Value) = 0)

                If Bool Then
                    ' With a calendar code, the accounting date must fall in a sale period found
                    ' by FindSalePeriod, or the row is dropped. For manual and initial rows the
                    ' AccountingDate column carries M.InsertDate, because a UNION takes its column
                    ' names from its first SELECT.
                    If Not calendarcode Is Nothing Then
                        Bool = GGlobal.FindSalePeriod(New GBasic.GBDate(myResult.rdoColumns("AccountingDate").Value), Period)
                    End If
                End If

                ' A sale row needs its ticket to be found by company code, ticket code and minimum
                ' unit, or it is skipped. TicketUsage takes the trimmed usage text, converted to
                ' Integer by late binding under Option Strict Off.
                If Bool And Not BadgeNonExist Then
                    Ticket = GData.GDataProxy.GetTicket(New GBasic.GBString(GGlobal.TrimObj(myResult.rdoColumns("TicketCompanyCode").Value)), New GBasic.GBString(GGlobal.TrimObj(myResult.rdoColumns("TicketCode").Value)), GGlobal.TrimObj(myResult.rdoColumns("TicketMinUnit").Value))
                    TicketUsage = Trim(myResult.rdoColumns("TicketUsage").Value)
                    Bool = Not Ticket Is Nothing
                Else
                    ' Assigning Nothing to an Integer gives 0, so FillData formats the usage of
                    ' these rows as 00.
                    Ticket = Nothing
                    TicketUsage = Nothing
                End If

                If Bool Then

                    GRMilesHisto.PeriodStartDate.Value = Period.StartDate.Value
                    GRMilesHisto.PeriodEndDate.Value = Period.EndDate.Value
                    GRMilesHisto.PeriodLabel.Value = Period.PeriodType_Code.Value
                    GRMilesHisto.CompanyCode.SQLToVB(myResult.rdoColumns("TicketCompanyCode").Value)
                    GRMilesHisto.PriceGroupCode.Value = GGlobal.TrimObj(myResult.rdoColumns("PriceGroupCode").Value)
                    If BadgeNonExist Then
                        GRMilesHisto.Ticket.Value = ""
                    Else
                        ' The ticket code is followed by the usage padded to two digits. For
                        ' example, code ABC with usage 3 gives ABC03.
                        GRMilesHisto.Ticket.Value = Ticket.Code.Value & Format(TicketUsage, "00")
                    End If
                    GRMilesHisto.Price.Value = myResult.rdoColumns("TicketPrice").Value
                    GRMilesHisto.Quantity = myResult.rdoColumns("TicketQuantity").Value
                    GRMilesHisto.Amount.Value = myResult.rdoColumns("Amount").Value
                    GRMilesHisto.MilesQuantity = myResult.rdoColumns("MilesQuantity").Value

                    Dim EuroPrice As Double
                    Dim EuroAmount As Double
                    'Calcul euro
                    If Not GDataGDGlobal_definst.GD.SecondCurrency Is Nothing Then
                        OK = GDataGDGlobal_definst.GD.MainCurrency.Convert(GRMilesHisto.Price.Value, GDataGDGlobal_definst.GD.SecondCurrency, EuroPrice)
                        If OK Then
                            GRMilesHisto.EuroPrice.Value = EuroPrice
                        End If
                        OK = GDataGDGlobal_definst.GD.MainCurrency.Convert(GRMilesHisto.Amount.Value, GDataGDGlobal_definst.GD.SecondCurrency, EuroAmount)
                        If OK Then
                            GRMilesHisto.EuroAmount.Value = EuroAmount
                        End If
                    End If
                    ' Valid is set to 1 for every kept row. FillData overwrites it through its
                    ' ByRef ValidState only when a miles-card grouping reads a non-null BValid.
                    GRMilesHisto.Valid = 1

                    ' Group columns are written only when DetailGroup is True. Codes go to Col1,
                    ' Col3 and Col5, and labels to Col2, Col4 and Col6. The column number 1, 3 or
                    ' 5 is passed so FillData can set PNumBadge. Groups beyond NbGrp are blanked.
                    If DetailGroup Then
                        '---line for the 3 group data
                        Call FillData(grp1, Detail, myResult, Ticket, TicketUsage, GRMilesHisto.Label, Col2, GRMilesHisto.Valid, GRMilesHisto.Col1, 1, GRMilesHisto.Col2)
                        If NbGrp >= 2 Then
                            Call FillData(grp2, Detail, myResult, Ticket, TicketUsage, GRMilesHisto.Label, Col4, GRMilesHisto.Valid, GRMilesHisto.Col3, 3, GRMilesHisto.Col4)
                        Else
                            GRMilesHisto.Col3.Value = ""
                            GRMilesHisto.Col4.Value = ""
                        End If
                        If NbGrp >= 3 Then
                            Call FillData(grp3, Detail, myResult, Ticket, TicketUsage, GRMilesHisto.Label, Col6, GRMilesHisto.Valid, GRMilesHisto.Col5, 5, GRMilesHisto.Col6)
                        Else
                            GRMilesHisto.Col5.Value = ""
                            GRMilesHisto.Col6.Value = ""
                        End If
                    End If
                    ' A False result from AddNew ends the loop. Rows dropped by the tests above
                    ' leave OK as it was, and the loop moves on to the next row.
                    OK = GRMilesHisto.AddNew(False)

                End If

                If OK Then
                    myResult.MoveNext()
                End If
            Loop
        End If

        Finally
        ' The result set is closed whether the loop ends normally or through an exception. With no
        ' Catch, any exception still reaches the caller after the close.
        If Not myResult Is Nothing Then
            myResult.Close()
        End If
        End Try

        GBasicGBGlobal_definst.GB.FSystem.Sleep(500)

        Make = OK

    End Function

    ''' <summary>
    ''' Writes one grouping's code and label into the current row. The first Select picks the code
    ''' and builds TicketCode, the key into LabelList; the second Select picks the label. colCode
    ''' and colLabel are fields of the GRMilesHisto row passed ByRef. ValidState is changed only by
    ''' the miles-card grouping. A criterion not listed in the first Select leaves colCode
    ''' untouched.
    ''' </summary>
    Private Sub FillData(ByVal grp As GDeclaration.EJounalMilesGrpCriteria, ByVal detail As Boolean, ByVal myResult As GBasic.GMDBResultSet, ByVal Ticket As GData.GTicket, ByVal TicketUsage As Integer, ByVal MilesLabel As GBasic.GBString, ByVal LabelList As GBasic.GCollectionGBString, ByRef ValidState As GDeclaration.EValidState, ByRef colCode As GBasic.GBString, ByVal colNumber As Short, ByRef colLabel As GBasic.GBString)
        Dim TicketCode As GBasic.GBString

        TicketCode = New GBasic.GBString

        ' The time and ticket codes join a ticket field with the two-digit usage. Manual and
        ' initial rows have no ticket, so they fall back to the row label instead.
        Select Case grp
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCTime
                If Not Ticket Is Nothing Then
                    colCode.Value = Ticket.Unit_Code.Value & Format(TicketUsage, "00")
                Else
                    colCode.Value = MilesLabel.Value
                End If
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCTicket
                TicketCode.Value = ""
                If Not Ticket Is Nothing Then
                    colCode.Value = Ticket.Code.Value & Format(TicketUsage, "00")
                Else
                    colCode.Value = MilesLabel.Value
                End If
            ' The date grouping writes both columns here: the DateFormatStringRevDB form as the
            ' code and the display form as the label. The second Select has an empty Date case, so
            ' this label is kept.
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCDate
                Dim AccountingDate As GBasic.GBDate
                AccountingDate = New GBasic.GBDate(myResult.rdoColumns("AccountingDate").Value)
                colCode.Value = AccountingDate.DateFormatStringRevDB
                colLabel.Value = AccountingDate.DateFormatString
            ' Price-group and contract-customer keys are the ticket company code followed by the
            ' code read here. For example, company C1 with price group PG gives C1PG, which is
            ' then looked up in LabelList.
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCPriceGroup
                colCode.SQLToVB(myResult.rdoColumns("PriceGroupCode").Value)
                TicketCode.Value = GGlobal.TrimObj(myResult.rdoColumns("TicketCompanyCode").Value) & colCode.Value
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCContractCustomer
                colCode.SQLToVB(myResult.rdoColumns("ContractCustomerCode").Value)
                TicketCode.Value = GGlobal.TrimObj(myResult.rdoColumns("TicketCompanyCode").Value) & colCode.Value
            ' Client groupings use the client column itself as the code. Their lookup key stays
            ' empty.
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientCode
                colCode.SQLToVB(myResult.rdoColumns("Code").Value)
                TicketCode.Value = ""
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientName
                colCode.SQLToVB(myResult.rdoColumns("Name").Value)
                TicketCode.Value = ""
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientSurname
                colCode.SQLToVB(myResult.rdoColumns("Surname").Value)
                TicketCode.Value = ""
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientNameSurname
                colCode.SQLToVB(GGlobal.TrimObj(myResult.rdoColumns("Name").Value) & " " & GGlobal.TrimObj(myResult.rdoColumns("Surname").Value))
                TicketCode.Value = ""
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientType
                colCode.SQLToVB(myResult.rdoColumns("ClientType").Value)
                TicketCode.Value = ""
            ' BValid arrives as text: '-1' for manual and initial rows, '-2' for sale rows with no
            ' matching badge, or the badge's own Valid value. A null value leaves ValidState as
            ' Make set it.
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCNumMilesCard
                If Not IsDBNull(myResult.rdoColumns("BValid").Value) Then
                    ValidState = BValid(myResult.rdoColumns("BValid").Value)
                End If
                colCode.SQLToVB(myResult.rdoColumns("SerialNum").Value)
                ' Only a non-empty serial number moves the PNumBadge parameter, to the column
                ' number this grouping occupies. A colNumber other than 1, 3 or 5 leaves the
                ' parameter as it is.
                If colCode.Value <> "" Then
                    If colNumber = 1 Then
                        GGlobal.GRCI.CR.set_ParameterFields(0, "PNumBadge;1;TRUE")
                    ElseIf colNumber = 3 Then
                        GGlobal.GRCI.CR.set_ParameterFields(0, "PNumBadge;3;TRUE")
                    ElseIf colNumber = 5 Then
                        GGlobal.GRCI.CR.set_ParameterFields(0, "PNumBadge;5;TRUE")
                    End If

                End If
                TicketCode.Value = ""
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientCodeNameSurname
                colCode.SQLToVB(GGlobal.TrimObj(myResult.rdoColumns("Code").Value) & " " & GGlobal.TrimObj(myResult.rdoColumns("Name").Value) & " " & GGlobal.TrimObj(myResult.rdoColumns("Surname").Value))
                TicketCode.Value = ""
        End Select

        '---Find the right label for detail line
        Select Case grp

            ' With Detail True, colLabel is not written here for a ticket grouping, so the row
            ' keeps whatever label value it already holds.
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCTicket
                If Not detail Then
                    If Not Ticket Is Nothing Then
                        colLabel.Value = Ticket.Label.Value
                    Else
                        colLabel.Value = ""
                    End If

                End If
            ' The empty Date case keeps the label written by the first Select. Without it, Case
            ' Else would replace that label with a list lookup.
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCDate
            ' The time label comes from FindBestValidityLabel, given the ticket's unit company,
            ' unit code and the usage. Rows without a ticket get an empty label.
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCTime
                If Not Ticket Is Nothing Then
                    colLabel.Value = GGlobal.FindBestValidityLabel(Ticket.Unit_CompanyCode.Value, Ticket.Unit_Code.Value, TicketUsage)
                Else
                    colLabel.Value = ""
                End If
            ' Every other criterion looks up its label in LabelList by TicketCode. That list is
            ' the Col2, Col4 or Col6 list Make loaded for this grouping.
            Case Else
                colLabel.Value = GGlobal.FindStringValue(LabelList, TicketCode.Value)
        End Select
    End Sub
    '<---FillData

    Private Function RegroupBy(ByVal NbGrp As Short, ByVal grp1 As GDeclaration.EJounalMilesGrpCriteria, ByVal grp2 As GDeclaration.EJounalMilesGrpCriteria, ByVal grp3 As GDeclaration.EJounalMilesGrpCriteria, ByVal Field As GDeclaration.ESerialNumber, ByVal isSelectClause As Boolean, ByVal isInitialOrManual As Boolean) As String
        ' Concatenates the fragments of the groupings in use, in order 1 to 3; an NbGrp below 2
        ' uses only grp1. Each fragment starts with a comma, so the result can be appended
        ' straight after an existing column list. For example, NbGrp 2 with client code then
        ' client name gives ,C.Code,C.Name.
        Dim TextOut2 As String

        TextOut2 = RegroupBy(grp1, Field, isSelectClause, isInitialOrManual)

        If NbGrp >= 2 Then
            TextOut2 = TextOut2 & RegroupBy(grp2, Field, isSelectClause, isInitialOrManual)
        End If

        If NbGrp >= 3 Then
            TextOut2 = TextOut2 & RegroupBy(grp3, Field, isSelectClause, isInitialOrManual)
        End If

        '----
        RegroupBy = TextOut2

    End Function

    ''' <summary>
    ''' Returns the SELECT or GROUP BY columns for one grouping, depending on isSelectClause.
    ''' isInitialOrManual chooses the form for the manual and initial part, which has no sale or
    ''' miles-info tables. Groupings read from columns the query already selects (time, ticket,
    ''' date, price group) add nothing.
    ''' </summary>
    Private Function RegroupBy(ByVal grp As GDeclaration.EJounalMilesGrpCriteria, ByVal Field As GDeclaration.ESerialNumber, ByVal isSelectClause As Boolean, ByVal isInitialOrManual As Boolean) As String
        Dim TextOut1 As String

        '-- 1st group by
        TextOut1 = ""

        Select Case grp

            Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientCode
                TextOut1 = TextOut1 & ",C.Code"
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientName
                TextOut1 = TextOut1 & ",C.Name"
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientSurname
                TextOut1 = TextOut1 & ",C.Surname"
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientNameSurname
                TextOut1 = TextOut1 & ",C.Name,C.Surname"
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientCodeNameSurname
                TextOut1 = TextOut1 & ",C.Code,C.Name,C.Surname"
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientType
                TextOut1 = TextOut1 & ",C.ClientType"
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCContractCustomer
                ' Manual and initial rows have no sale. They select an empty ContractCustomerCode
                ' to keep the UNION columns aligned, and they add nothing to GROUP BY because a
                ' constant needs no grouping.
                If isInitialOrManual Then
                    If isSelectClause Then
                        TextOut1 = TextOut1 & ",'' AS ContractCustomerCode"
                    End If
                Else
                    TextOut1 = TextOut1 & ",S.ContractCustomerCode"
                End If
            Case GDeclaration.EJounalMilesGrpCriteria.EJGCNumMilesCard
                '------cas initial et manuel
                If isSelectClause And isInitialOrManual = True Then
                    TextOut1 = TextOut1 & ",'' AS SerialNum"

                    '-------Cas des miles informatives
                ElseIf isSelectClause And isInitialOrManual = False Then
                    TextOut1 = TextOut1 & ",MI.Info AS SerialNum"
                ElseIf Not isSelectClause And isInitialOrManual = True Then
                ElseIf Not isSelectClause And isInitialOrManual = False Then
                    TextOut1 = TextOut1 & ",MI.Info"
                End If

                ' Every part selects a BValid column so that the three UNION parts line up. The
                ' part joined to BadgeHisto selects the badge's Valid, turned to text through
                ' SQLConverter.GCStr. Sale rows without a known badge get '-2', and manual and
                ' initial rows get '-1'; BValid later maps these values to a valid state. Only the
                ' badge part adds a GROUP BY column, since the other values are constants.
                Select Case Field
                    Case GDeclaration.ESerialNumber.ESNBadgeHisto
                        If isSelectClause Then
                            TextOut1 = TextOut1 & "," & GBasicGBGlobal_definst.GB.SQLConverter.GCStr(GGCLientGGCGlobal_definst.GGC.BaseType, "'' & B.Valid") & " AS BValid"
                        Else
                            TextOut1 = TextOut1 & ", B.Valid"
                        End If
                    Case GDeclaration.ESerialNumber.ESNMoreInfo
                        If isSelectClause Then
                            TextOut1 = TextOut1 & ",'-2' AS BValid"
                        End If
                    Case GDeclaration.ESerialNumber.ESNNull
                        If isSelectClause Then
                            TextOut1 = TextOut1 & ",'-1' AS BValid"
                        End If
                End Select
        End Select

        '-- Global return
        RegroupBy = TextOut1

    End Function

    Public Sub Edit(ByVal destination As GUI.GReportViewer.DestinationEnum, ByVal grp1 As GDeclaration.EJounalMilesGrpCriteria, ByVal grp2 As GDeclaration.EJounalMilesGrpCriteria, ByVal grp3 As GDeclaration.EJounalMilesGrpCriteria, ByVal NbGrp As Short, ByVal Detail As Boolean, ByVal DetailGroup As Boolean, ByVal RTitle As GBasic.GBString, ByVal calendarcode As GBasic.GBString)
        ' Turns the grouping settings used for Make into report formulas, so the report knows how
        ' many groups exist, which of them are dates and whether group columns were filled.
        Dim ok As Boolean
        Dim Ind As Short
        Dim report As String
        Dim string1 As String

        '-- Titles
        GGlobal.GRCI.CR.ReportTitle = MakeTitle(grp1, grp2, grp3, NbGrp, Detail, DetailGroup, RTitle)
        GGlobal.GRCI.CR.WindowTitle = GGlobal.GRCI.CR.ReportTitle

        ' Formula slots here run from 6 to 30, because Header uses slots 0 to 4. Each formula is a
        ' name='text' assignment, and the message texts pass through VBtoCR before they are
        ' quoted.
        Ind = 6
        GGlobal.GRCI.CR.set_FFormulas((Ind + 0), "FGH1Company='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LCompany)) & "'")
        GGlobal.GRCI.CR.set_FFormulas((Ind + 1), "FGH1Ticket='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTicket)) & "'")
        GGlobal.GRCI.CR.set_FFormulas((Ind + 2), "FGH1Label='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LLabel)) & "'")
        GGlobal.GRCI.CR.set_FFormulas((Ind + 3), "FGH1Price='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LPrice)) & "'")
        GGlobal.GRCI.CR.set_FFormulas((Ind + 4), "FGH1Quantity='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LQuantity)) & "'")
        GGlobal.GRCI.CR.set_FFormulas((Ind + 5), "FGH1Amount='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LAmount)) & "'")
        GGlobal.GRCI.CR.set_FFormulas((Ind + 6), "FGH1Miles='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LMiles)) & "'")
        GGlobal.GRCI.CR.set_FFormulas((Ind + 7), "FGF1Total='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTotal)) & "'")

        GGlobal.GRCI.CR.set_FFormulas((Ind + 8), "FRFGeneral='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LGeneral)) & "'") 'General

        '-- Money format
        string1 = GDataGDGlobal_definst.GD.MainCurrency.CodeAlpha.VBtoCR
        If GDataGDGlobal_definst.GD.MainCurrency.WithBlank.Value Then
            If GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value Then
                string1 = string1 & " "
            Else
                string1 = " " & string1
            End If
        End If

        GGlobal.GRCI.CR.set_FFormulas((Ind + 9), "FCodeAlpha='" & string1 & "'")
        GGlobal.GRCI.CR.set_FFormulas((Ind + 10), "FFormat='" & GDataGDGlobal_definst.GD.MainCurrency.CFormat.VBtoCR & "'")

        ' The second-currency code and format are set only when a second currency is defined. The
        ' code gets a fixed leading blank inside the quotes.
        If Not GDataGDGlobal_definst.GD.SecondCurrency Is Nothing Then
            GGlobal.GRCI.CR.set_FFormulas((Ind + 11), "FCodeAlphaEuro=' " & GDataGDGlobal_definst.GD.SecondCurrency.CodeAlpha.VBtoCR & "'")
            GGlobal.GRCI.CR.set_FFormulas((Ind + 12), "FFormatEuro='" & GDataGDGlobal_definst.GD.SecondCurrency.CFormat.VBtoCR & "'")
        End If

        ' FIsDate, FIsDate2 and FIsDate3 flag with '1' or '0' which groupings are dates. grp2 and
        ' grp3 are tested even when NbGrp leaves those groups unused.
        If grp1 = EJounalMilesGrpCriteria.EJGCDate Then
            GGlobal.GRCI.CR.set_FFormulas((Ind + 13), "FIsDate='1'")
        Else
            GGlobal.GRCI.CR.set_FFormulas((Ind + 13), "FIsDate='0'")
        End If

        If grp2 = EJounalMilesGrpCriteria.EJGCDate Then
            GGlobal.GRCI.CR.set_FFormulas((Ind + 14), "FIsDate2='1'")
        Else
            GGlobal.GRCI.CR.set_FFormulas((Ind + 14), "FIsDate2='0'")
        End If

        If grp3 = EJounalMilesGrpCriteria.EJGCDate Then
            GGlobal.GRCI.CR.set_FFormulas((Ind + 15), "FIsDate3='1'")
        Else
            GGlobal.GRCI.CR.set_FFormulas((Ind + 15), "FIsDate3='0'")
        End If

        ' Str puts a leading blank before a positive number, so Trim is needed. NbGrp 2 gives Str
        ' ' 2' and the formula value '2'.
        GGlobal.GRCI.CR.set_FFormulas((Ind + 16), "FNbGrp='" & Trim(Str(NbGrp)) & "'")

        ' IIf returns 1 or 0, which the concatenation turns into the text '1' or '0'.
        GGlobal.GRCI.CR.set_FFormulas((Ind + 17), "FDetailGroup='" & IIf(DetailGroup, 1, 0) & "'")

        If Not calendarcode Is Nothing Then
            GGlobal.GRCI.CR.set_FFormulas((Ind + 18), "FCalendarCode='" & calendarcode.Value & "'")
        Else
            GGlobal.GRCI.CR.set_FFormulas((Ind + 18), "FCalendarCode=''")
        End If

        ' The euro price and amount headings append the second currency's label to their messages,
        ' and they are written only when that currency exists.
        If Not GDataGDGlobal_definst.GD.SecondCurrency Is Nothing Then
            GGlobal.GRCI.CR.set_FFormulas((Ind + 19), "FGH1EuroPrice='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LPriceEuro) & " " & GDataGDGlobal_definst.GD.SecondCurrency.Label.Value) & "'")
            GGlobal.GRCI.CR.set_FFormulas((Ind + 20), "FGH1AmountEuro='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LAmountEuro) & " " & GDataGDGlobal_definst.GD.SecondCurrency.Label.Value) & "'")
        End If

        '-- Select file and open it
        report = ""
        ok = True

        ' Detail picks the full report file and sets its price-group heading in slot 27. Otherwise
        ' the simple report file is read and slot 27 is cleared with an empty formula. Both file
        ' names come from the MileHisto section of the configuration.
        If Detail Then
            ok = GGlobal.Config.ReadString("MileHisto", "Report", "DesignReport\MileHisto.rpt", report)
            GGlobal.GRCI.CR.set_FFormulas((Ind + 21), "FGH1PriceGroupCode='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LPriceGroup)) & "'")
        Else
            ok = GGlobal.Config.ReadString("MileHisto", "ReportSimple", "DesignReport\MileHistoSimple.rpt", report)
            GGlobal.GRCI.CR.set_FFormulas((Ind + 21), "")
        End If

        GGlobal.GRCI.CR.set_FFormulas((Ind + 22), "FBlocked='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LLegend1)) & "'")
        GGlobal.GRCI.CR.set_FFormulas((Ind + 23), "FNotAffected='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LLegend2)) & "'")
        ' FSymbolPlace tells the report Before or After, from the same SymbolFirst flag that
        ' placed the blank in string1.
        GGlobal.GRCI.CR.set_FFormulas((Ind + 24), "FSymbolPlace='" & IIf(GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value, "Before", "After") & "'")

        ' The report file is resolved under G7Path, so the configured value is a path relative to
        ' it.
        GGlobal.GRCI.CR.ReportFileName = GBasicGBGlobal_definst.GB.G7Path & "\" & report
        GGlobal.GRCI.CR.Destination = destination

        '-- Edition
        GGlobal.GRCI.CR.WindowState = FormWindowState.Maximized
        ' InitCR runs only after every formula, the file name and the destination are set, and
        ' setting Action to 1 comes last. The PNumBadge parameter set by Make and the formulas set
        ' by Header live on this same object.
        GGlobal.GRCI.InitCR()
        GGlobal.GRCI.CR.Action = 1

    End Sub

    Public Sub Header(ByVal Company As GData.GCompany, ByVal companys As String, ByVal Codes As GCollectionGCriteria, ByVal Names As GCollectionGCriteria, ByVal Surnames As GCollectionGCriteria, ByVal Types As GCollectionGCriteria, ByVal MilesCards As GCollectionGCriteria, ByVal Tickets As GCollectionGCriteria, ByVal PGs As GCollectionGCriteria, ByVal CCs As GCollectionGCriteria, ByVal TypOpe As GCollectionGCriteria, ByVal DateDeb As GBasic.GBDate, ByVal DateEnd As GBasic.GBDate, ByVal calendarcode As GBasic.GBString)
        ' Fills header formulas 0 to 4 and then the filter lines. Edit's slots begin at 6, so the
        ' two never overlap. FRHNow joins the edit message, the current date and time from Now,
        ' and the active season label.
        With GGlobal.GRCI.CR
            .set_FFormulas(0, "FRHNow='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELEdit)) & " " & Now & " - " & GBasicGBGlobal_definst.GB.VBtoCR(GBasicGBGlobal_definst.GB.ActiveSeasonLabel) & "'")
            .set_FFormulas(1, "FRHEditComp='" & Company.Name.VBtoCR & " (" & Company.Code.VBtoCR & ")'")
            .set_FFormulas(2, "FRHCompany='" & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELHCompany) & " " & GBasicGBGlobal_definst.GB.VBtoCR(companys) & "'")

            ' Without a calendar code, slots 3 and 4 show the begin and end dates. With one, slot
            ' 3 shows the calendar code and slot 4 is not written here. The begin label is padded
            ' with TABUC and the end label with TABUP.
            If calendarcode Is Nothing Then
                .set_FFormulas(3, "FRHBeginDate='" & GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELBeginDate), TABUC) & ": " & DateDeb.DateFormatString & "'")
                .set_FFormulas(4, "FRHEndDate='" & GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELEndDate), TABUP) & ": " & DateEnd.DateFormatString & "'")
            Else
                .set_FFormulas(3, "FRHBeginDate='" & GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELCalendar), TABUC) & ": " & calendarcode.Value & "'")
            End If

        End With

        '-- Filters
        GGlobal.ClearReportFilter()
        ' ClearReportFilter runs first, so the MakeReportFilter calls start from an empty filter
        ' list. Each call adds the padded label for its criteria collection, in the order written
        ' here.
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELHCode), TABUC) & ": ", Codes)
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELHName), TABUC) & ": ", Names)
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELHSurname), TABUC) & ": ", Surnames)
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELHType), TABUC) & ": ", Types)
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELHMilesCard), TABUC) & ": ", MilesCards)
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELHTicket), TABUC) & ": ", Tickets)
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELHPG), TABUC) & ": ", PGs)
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELHCC), TABUC) & ": ", CCs)
        GGlobal.MakeReportFilter(GBasicGBGlobal_definst.GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.ELHTypeOPe), TABUC) & ": ", TypOpe)
    End Sub

    ''' <summary>
    ''' Message keys for FindMessage in the EGGCDMileHisto domain. Members take consecutive values
    ''' from 0 in declaration order, so inserting or reordering members changes the value passed for
    ''' every later member. The members ending in 2 are the titles used for the second and third
    ''' groupings.
    ''' </summary>
    Private Enum Label
        LTitle
        LTitleTicket
        LTitleDate
        LTitlePriceGroup
        LTitleContractcustomer
        LTitleClientCode
        LTitleClientName
        LTitleClientSurname
        LTitleClientNameSurname
        LTitleClientCodeNameSurname
        LTitleClientType
        LTitleNumMilesCard
        LTitle2
        LTitleTicket2
        LTitleDate2
        LTitlePriceGroup2
        LTitleContractcustomer2
        LTitleClientCode2
        LTitleClientName2
        LTitleClientSurname2
        LTitleClientNameSurname2
        LTitleClientCodeNameSurname2
        LTitleClientType2
        LTitleNumMilesCard2
        LTitleDetail
        LTitleSimple
        LCompany
        LTicket
        LLabel
        LPrice
        LQuantity
        LAmount
        LTotal
        LGeneral
        LPriceEuro
        LAmountEuro
        LPriceGroup
        LMiles
        ELEdit
        ELHCompany
        ELHCode
        ELHName
        ELHSurname
        ELHType
        ELHMilesCard
        ELHTicket
        ELHPG
        ELHCC
        ELBeginDate
        ELEndDate
        ELCalendar
        ELCopyRight
        LLegend1
        LLegend2
        ELHTypeOPe
    End Enum

    Private Function MakeTitle(ByVal grp1 As GDeclaration.EJounalMilesGrpCriteria, ByVal grp2 As GDeclaration.EJounalMilesGrpCriteria, ByVal grp3 As GDeclaration.EJounalMilesGrpCriteria, ByVal NbGrp As Short, ByVal Detail As Boolean, ByVal DetailGroup As Boolean, ByVal RTitle As GBasic.GBString) As String
        ' A non-empty RTitle wins. RTitle must not be Nothing, since its Value is read. Without
        ' DetailGroup the simple title is used; otherwise the group titles are joined with blanks.
        ' For example, DetailGroup with NbGrp 2, grp1 Ticket, grp2 Date and Detail gives the
        ' LTitleTicket, LTitleDate2 and LTitleDetail messages in that order.
        Dim Title As String
        Title = String.Empty

        If Not String.IsNullOrEmpty(RTitle.Value) Then
            Title = RTitle.Value
        ElseIf Not DetailGroup Then
            Title = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleSimple)
        Else
            Title = MakeTitleFromGroup(True, grp1)
            If NbGrp >= 2 Then
                Title = Title & " " & MakeTitleFromGroup(False, grp2)
            End If
            If NbGrp >= 3 Then
                Title = Title & " " & MakeTitleFromGroup(False, grp3)
            End If
            If Detail Then
                Title = Title & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleDetail)
            End If
        End If
        Return Title
    End Function

    ''' <summary>
    ''' The first grouping uses the plain title messages and later groupings use the variants ending
    ''' in 2. A criterion not listed in either Select returns an empty string.
    ''' </summary>
    Private Function MakeTitleFromGroup(ByVal isFirstGroup As Boolean, ByVal grp As GDeclaration.EJounalMilesGrpCriteria) As String
        Dim titleLabel As String
        titleLabel = String.Empty
        If isFirstGroup Then
            Select Case grp
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCTime
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitle)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCTicket
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleTicket)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCDate
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleDate)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCPriceGroup
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitlePriceGroup)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCContractCustomer
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleContractcustomer)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientCode
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleClientCode)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientName
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleClientName)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientSurname
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleClientSurname)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientType
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleClientType)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCNumMilesCard
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleNumMilesCard)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientNameSurname
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleClientNameSurname)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientCodeNameSurname
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleClientCodeNameSurname)
            End Select
        Else
            ' Second or third group
            Select Case grp
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCTime
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitle2)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCTicket
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleTicket2)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCDate
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleDate2)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCPriceGroup
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitlePriceGroup2)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCContractCustomer
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleContractcustomer2)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientCode
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleClientCode2)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientName
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleClientName2)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientSurname
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleClientSurname2)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientType
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleClientType2)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCNumMilesCard
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleNumMilesCard2)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientNameSurname
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleClientNameSurname2)
                Case GDeclaration.EJounalMilesGrpCriteria.EJGCClientCodeNameSurname
                    titleLabel = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDMileHisto, Label.LTitleClientCodeNameSurname2)
            End Select
        End If
        Return titleLabel
    End Function

    Private Function BValid(ByVal Valid As String) As GDeclaration.EValidState
        ' Maps the BValid text from the query. '0' is blocked, '-2' is not affected, and '-1' or
        ' any other badge value is valid.
        If Valid = "0" Then
            Return GDeclaration.EValidState.EVSBlocked
        ElseIf Valid = "-1" Then
            Return GDeclaration.EValidState.EVSValid
        ElseIf Valid = "-2" Then
            Return GDeclaration.EValidState.EVSNotAffected
        Else
            Return GDeclaration.EValidState.EVSValid
        End If
    End Function

    Private Function MakeRequest(ByVal CompanyCode As GBasic.GBString, ByVal Codes As GCollectionGCriteria, ByVal Names As GCollectionGCriteria, ByVal Surnames As GCollectionGCriteria, ByVal Types As GCollectionGCriteria, ByVal MilesCards As GCollectionGCriteria, ByVal Tickets As GCollectionGCriteria, ByVal PGs As GCollectionGCriteria, ByVal CCs As GCollectionGCriteria, ByVal TypOpe As GCollectionGCriteria, ByVal DateDeb As GBasic.GBDate, ByVal DateEnd As GBasic.GBDate, ByVal calendarcode As GBasic.GBString, ByVal grp1 As GDeclaration.EJounalMilesGrpCriteria, ByVal grp2 As GDeclaration.EJounalMilesGrpCriteria, ByVal grp3 As GDeclaration.EJounalMilesGrpCriteria, ByVal NbGrp As Short) As String
        ' Joins three SELECTs with UNION. The first takes sale operations whose miles-card info
        ' matches one of the client's badges, the second takes sale operations whose info matches
        ' none, and the third takes manual or initial miles. UNION needs the same column count and
        ' order in each part, which RegroupBy keeps, and it merges rows that are equal in every
        ' column.
        Dim TextOut As String

        'Operations with miles info, with and without a known badge
        TextOut = "("
        TextOut = TextOut & MakeGenericRequest(CompanyCode, Codes, Names, Surnames, Types, MilesCards, Tickets, PGs, CCs, TypOpe, DateDeb, DateEnd, calendarcode, grp1, grp2, grp3, NbGrp, True)
        TextOut = TextOut & ") UNION ("
        TextOut = TextOut & MakeGenericRequest(CompanyCode, Codes, Names, Surnames, Types, MilesCards, Tickets, PGs, CCs, TypOpe, DateDeb, DateEnd, calendarcode, grp1, grp2, grp3, NbGrp, False)
        TextOut = TextOut & ") UNION ("
        'Manual and inital miles
        TextOut = TextOut & MakeManualAndInitialMilesRequest(CompanyCode, Codes, Names, Surnames, Types, MilesCards, Tickets, PGs, CCs, DateDeb, DateEnd, calendarcode, grp1, grp2, grp3, NbGrp, False)
        TextOut = TextOut & ")"

        Return TextOut
    End Function

    Private Function MakeGenericRequest(ByVal CompanyCode As GBasic.GBString, ByVal Codes As GCollectionGCriteria, ByVal Names As GCollectionGCriteria, ByVal Surnames As GCollectionGCriteria, ByVal Types As GCollectionGCriteria, ByVal MilesCards As GCollectionGCriteria, ByVal Tickets As GCollectionGCriteria, ByVal PGs As GCollectionGCriteria, ByVal CCs As GCollectionGCriteria, ByVal TypOpe As GCollectionGCriteria, ByVal DateDeb As GBasic.GBDate, ByVal DateEnd As GBasic.GBDate, ByVal calendarcode As GBasic.GBString, ByVal grp1 As GDeclaration.EJounalMilesGrpCriteria, ByVal grp2 As GDeclaration.EJounalMilesGrpCriteria, ByVal grp3 As GDeclaration.EJounalMilesGrpCriteria, ByVal NbGrp As Short, ByVal badgeExist As Boolean) As String
        ' Builds one sale-operation SELECT. With badgeExist True it joins BadgeHisto and keeps
        ' rows whose miles-card info equals one of the client's badge numbers; with False it keeps
        ' rows whose info is not among them.
        Dim TextOut As String

        '--requete initiale pour le nombre de commande

        TextOut = "SELECT S.CashState_InternalRef,S.TransactionCode,S.TicketCompanyCode,S.TicketCode"
        TextOut = TextOut & ",S.TicketMinUnit,S.TicketUsage,S.TicketLabel,S.PriceGroupCode"
        TextOut = TextOut & ",S.TicketPrice,S.TicketQuantity,S.Amount"
        TextOut = TextOut & ",M.Quantity AS MilesQuantity"

        ' AccountingDate is selected only when a calendar or a date grouping needs it. The same
        ' test adds it to GROUP BY below, which keeps the two lists consistent.
        If Not calendarcode Is Nothing Or grp1 = GDeclaration.EJounalMilesGrpCriteria.EJGCDate Or grp2 = GDeclaration.EJounalMilesGrpCriteria.EJGCDate Or grp3 = GDeclaration.EJounalMilesGrpCriteria.EJGCDate Then
            TextOut = TextOut & ",S.AccountingDate"
        End If
        If badgeExist Then
            TextOut = TextOut & RegroupBy(NbGrp, grp1, grp2, grp3, GDeclaration.ESerialNumber.ESNBadgeHisto, True, False)
        Else
            TextOut = TextOut & RegroupBy(NbGrp, grp1, grp2, grp3, GDeclaration.ESerialNumber.ESNMoreInfo, True, False)
        End If

        ' Each MileHisto row is linked to its sale by cash desk reference, sale reference and
        ' company. It is linked to the sale's extra info by the same three keys, and to its client
        ' by code and company.
        TextOut = TextOut & " FROM (Client AS C INNER JOIN "
        TextOut = TextOut & "("
        TextOut = TextOut & " ClientSaleMoreInfo AS  MI INNER JOIN "
        TextOut = TextOut & "  ("
        TextOut = TextOut & "   MileHisto AS M  INNER JOIN ClientSaleOperation AS S"
        TextOut = TextOut & "   ON M.CashDeskRef = S.CashState_InternalRef"
        TextOut = TextOut & "   AND M.SaleRef = S.InternalRef"
        TextOut = TextOut & "   AND M.CompanyCode = S.CompanyCode"
        TextOut = TextOut & "  )"
        TextOut = TextOut & "   ON  M.CashDeskRef=MI.ClientSaleOperation_CashStateRef"
        TextOut = TextOut & "   AND M.SaleRef=MI.ClientSaleOperation_InternalRef"
        TextOut = TextOut & "   AND M.CompanyCode=MI.ClientSaleOperation_CompanyCode"
        TextOut = TextOut & ")"
        TextOut = TextOut & " ON C.Code=M.ClientCode "
        TextOut = TextOut & "AND C.CompanyCode=M.CompanyCode"
        TextOut = TextOut & ")"

        ' This is a LEFT JOIN, but the WHERE condition MI.Info=B.NumBadge keeps only rows that
        ' have a matching badge.
        If badgeExist Then
            TextOut = TextOut & " LEFT JOIN BadgeHisto AS B "
            TextOut = TextOut & " ON M.ClientCode=B.Client_Code"
            TextOut = TextOut & " AND M.CompanyCode=B.CompanyCode"
        End If

        ' Only the first info line (NumOrder 1) with code LMCRD is used, and only for the
        ' requested company.
        TextOut = TextOut & " WHERE MI.MoreInfoCode='LMCRD'"

        TextOut = TextOut & " AND MI.ClientSaleOperation_CompanyCode" & CompanyCode.VBtoSQLEgal
        TextOut = TextOut & " AND MI.NumOrder=1"

        If badgeExist Then
            TextOut = TextOut & " AND MI.Info=B.NumBadge"
        Else
            TextOut = TextOut & " AND MI.Info NOT IN "
            TextOut = TextOut & " (SELECT NumBadge"
            TextOut = TextOut & " FROM BadgeHisto AS B1"
            TextOut = TextOut & " WHERE M.ClientCode=B1.Client_Code"
            TextOut = TextOut & " AND M.CompanyCode=B1.CompanyCode)"
        End If

        ' Without a calendar code, the accounting date must lie in the inclusive range DateDeb to
        ' DateEnd. With one, MakeTMPPeriods supplies the clause; when it returns False, no date
        ' condition is added.
        If calendarcode Is Nothing Then
            TextOut = TextOut & " AND S.AccountingDate>=" & DateDeb.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
            TextOut = TextOut & " AND S.AccountingDate<=" & DateEnd.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
        Else
            Dim temptable As String = ""
            If GGlobal.MakeTMPPeriods(CompanyCode, calendarcode, "S.AccountingDate", temptable) Then
                TextOut = TextOut & temptable
            End If
        End If

        ' Each criteria collection appends its own restriction. The miles-card filter applies to
        ' MI.Info in this part.
        TextOut = TextOut & GGlobal.MakeLimit(Codes, "C.Code")
        TextOut = TextOut & GGlobal.MakeLimit(Names, "C.Name")
        TextOut = TextOut & GGlobal.MakeLimit(Surnames, "C.Surname")
        TextOut = TextOut & GGlobal.MakeLimit(Types, "C.ClientType")
        TextOut = TextOut & GGlobal.MakeLimit(PGs, "S.PriceGroupCode")
        TextOut = TextOut & GGlobal.MakeTicketLimit(Tickets, "S.TicketCode", "S.TicketUsage")
        TextOut = TextOut & GGlobal.MakeCCLimit(CCs, "S.ContractCustomerCode")
        TextOut = TextOut & GGlobal.MakeLimit(MilesCards, "MI.Info")
        TextOut = TextOut & GGlobal.MakeLimitForOperationType(TypOpe, "S.OperationType")
        '--- Fin de requete intiale

        TextOut = TextOut & " GROUP BY S.CashState_InternalRef,S.TransactionCode,S.TicketCompanyCode,S.TicketCode,S.TicketMinUnit,S.TicketUsage,S.TicketPrice,S.TicketQuantity"
        ' GROUP BY repeats every selected column that is not aggregated, since M.Quantity is
        ' grouped here rather than summed. RegroupBy with isSelectClause False adds the grouping
        ' columns that match its SELECT fragment.
        TextOut = TextOut & ",S.Amount,S.TicketLabel,S.PriceGroupCode,M.Quantity"

        If Not calendarcode Is Nothing Or grp1 = GDeclaration.EJounalMilesGrpCriteria.EJGCDate Or grp2 = GDeclaration.EJounalMilesGrpCriteria.EJGCDate Or grp3 = GDeclaration.EJounalMilesGrpCriteria.EJGCDate Then
            TextOut = TextOut & ",S.AccountingDate"
        End If
        If badgeExist Then
            TextOut = TextOut & RegroupBy(NbGrp, grp1, grp2, grp3, GDeclaration.ESerialNumber.ESNBadgeHisto, False, False)
        Else
            TextOut = TextOut & RegroupBy(NbGrp, grp1, grp2, grp3, GDeclaration.ESerialNumber.ESNMoreInfo, False, False)
        End If

        Return TextOut
    End Function


    Private Function MakeManualAndInitialMilesRequest(ByVal CompanyCode As GBasic.GBString, ByVal Codes As GCollectionGCriteria, ByVal Names As GCollectionGCriteria, ByVal Surnames As GCollectionGCriteria, ByVal Types As GCollectionGCriteria, ByVal MilesCards As GCollectionGCriteria, ByVal Tickets As GCollectionGCriteria, ByVal PGs As GCollectionGCriteria, ByVal CCs As GCollectionGCriteria, ByVal DateDeb As GBasic.GBDate, ByVal DateEnd As GBasic.GBDate, ByVal calendarcode As GBasic.GBString, ByVal grp1 As GDeclaration.EJounalMilesGrpCriteria, ByVal grp2 As GDeclaration.EJounalMilesGrpCriteria, ByVal grp3 As GDeclaration.EJounalMilesGrpCriteria, ByVal NbGrp As Short, ByVal badgeExist As Boolean) As String
        ' Builds the SELECT for MileHisto rows with TransactionCode 0, which have no sale. Sale
        ' columns are constants, and TicketQuantity is 1 so Make keeps these rows. Miles are
        ' summed per transaction code, company and label, plus any date or grouping columns.
        Dim TextOut As String

        '--Initial & manual
        TextOut = "SELECT '' AS CashState_InternalRef,M.TransactionCode,M.CompanyCode AS TicketCompanyCode,'' AS TicketCode"
        TextOut = TextOut & ",'' AS TicketMinUnit,'' AS TicketUsage,M.Label AS TicketLabel,'' AS PriceGroupCode"
        TextOut = TextOut & ",0 AS TicketPrice,1 AS TicketQuantity,0 AS Amount"
        TextOut = TextOut & ",SUM(M.Quantity) AS MilesQuantity"

        If Not calendarcode Is Nothing Or grp1 = GDeclaration.EJounalMilesGrpCriteria.EJGCDate Or grp2 = GDeclaration.EJounalMilesGrpCriteria.EJGCDate Or grp3 = GDeclaration.EJounalMilesGrpCriteria.EJGCDate Then
            ' M.InsertDate sits in the AccountingDate position, so under the UNION it reaches Make
            ' as AccountingDate.
            TextOut = TextOut & ",M.InsertDate"
        End If
        TextOut = TextOut & RegroupBy(NbGrp, grp1, grp2, grp3, GDeclaration.ESerialNumber.ESNNull, True, True)

        TextOut = TextOut & " FROM (Client AS C INNER JOIN MileHisto AS M"
        TextOut = TextOut & " ON C.Code=M.ClientCode"
        TextOut = TextOut & " AND C.CompanyCode=M.CompanyCode)"

        'Join with badge if necessary'
        If Not MilesCards Is Nothing AndAlso MilesCards.Count > 0 Then
            ' BadgeHisto is joined only when there is a miles-card filter, because that filter is
            ' the only place this part refers to B.
            TextOut = TextOut & " INNER JOIN BadgeHisto AS B "
            TextOut = TextOut & " ON M.ClientCode=B.Client_Code"
            TextOut = TextOut & " AND M.CompanyCode=B.CompanyCode"
        End If
        TextOut = TextOut & " WHERE M.TransactionCode=0"

        ' Company and date conditions mirror the sale part but use C.CompanyCode and M.InsertDate.
        ' The ticket, price-group, contract-customer and operation-type criteria are not applied
        ' to this part.
        TextOut = TextOut & " AND C.CompanyCode" & CompanyCode.VBtoSQLEgal
        If calendarcode Is Nothing Then
            TextOut = TextOut & " AND M.InsertDate>=" & DateDeb.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
            TextOut = TextOut & " AND M.InsertDate<=" & DateEnd.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
        Else
            Dim temptable As String = ""
            If GGlobal.MakeTMPPeriods(CompanyCode, calendarcode, "M.InsertDate", temptable) Then
                TextOut = TextOut & temptable
            End If
        End If

        TextOut = TextOut & GGlobal.MakeLimit(Codes, "C.Code")
        TextOut = TextOut & GGlobal.MakeLimit(Names, "C.Name")
        TextOut = TextOut & GGlobal.MakeLimit(Surnames, "C.Surname")
        TextOut = TextOut & GGlobal.MakeLimit(Types, "C.ClientType")
        TextOut = TextOut & GGlobal.MakeLimit(MilesCards, "B.NumBadge")

        '--- Fin de requete intiale

        TextOut = TextOut & " GROUP BY M.TransactionCode,M.CompanyCode,M.Label"
        ' InsertDate and the grouping columns are added to GROUP BY under the same tests as in the
        ' SELECT, so every column that is not aggregated stays grouped.
        If Not calendarcode Is Nothing Or grp1 = GDeclaration.EJounalMilesGrpCriteria.EJGCDate Or grp2 = GDeclaration.EJounalMilesGrpCriteria.EJGCDate Or grp3 = GDeclaration.EJounalMilesGrpCriteria.EJGCDate Then
            TextOut = TextOut & ",M.InsertDate"
        End If
        TextOut = TextOut & RegroupBy(NbGrp, grp1, grp2, grp3, GDeclaration.ESerialNumber.ESNNull, False, True)

        Return TextOut
    End Function


End Class
