''' <summary>
''' Builds and prints an order-history report from current and edited orders. Make clears the
''' GROrderHisto work table and assembles one SQL statement from the caller's criteria and up to
''' three grouping levels. The statement is a UNION over both order sources, with two extra
''' contract-customer branches when needed. FillTable then checks each grouped row against ticket
''' data and writes the rows it keeps, and FillData fills the code and label columns for each level.
''' Header and Edit then push formulas into GRCI.CR: Header resets it and uses slots 0 to 4 plus the
''' filter list, and Edit uses slots 6 to 29 and starts the report.
''' </summary>
Public Class GReportOrderHisto
    ''' <summary>
    ''' Members are numbered implicitly from 0 and passed to FindMessage(EGGCDomain.EGGCDOrderHisto, ...) as message ids, so
    ''' inserting or reordering a member shifts the id of every member after it. The members ending
    ''' in 2 are the title fragments appended for the second and third grouping levels.
    ''' </summary>
    Private Enum Label
        ''' <summary>
        ''' Full report titles for grouping level 1, chosen by Edit from grp1.
        ''' </summary>
        LTitle
        LTitleProd
        LTitleCust
        LTitleProdCust
        LTitleTicket
        LTitleDate
        LTitlePriceGroup
        LTitleContractcustomer
        LTitleVATRate
        LTitleClientCode
        LTitleClientName
        LTitleClientSurname
        LTitleOrderCode
        LTitleClientNameSurname
        LTitleClientCodeNameSurname
        LTitleClientType
        LTitleCurrentOrder
        LTitleEditOrder
        LTitleCancelOrder
        LTitleArchiveOrder

        LTitle2
        LTitleProd2
        LTitleCust2
        LTitleProdCust2
        LTitleTicket2
        LTitleDate2
        LTitlePriceGroup2
        LTitleContractcustomer2
        LTitleVATRate2
        LTitleClientCode2
        LTitleClientName2
        LTitleClientSurname2
        LTitleOrderCode2
        LTitleClientNameSurname2
        LTitleClientCodeNameSurname2
        LTitleClientType2
        LTitleCurrentOrder2
        LTitleEditOrder2
        LTitleCancelOrder2
        LTitleArchiveOrder2
        ''' <summary>
        ''' LTitleDetail is appended to a grouped title when Detail is set; LTitleSimple replaces
        ''' the whole title when DetailGroup is off.
        ''' </summary>
        LTitleDetail
        LTitleSimple
        ''' <summary>
        ''' From here on the members feed report text: Edit takes its column headings, currency and
        ''' status captions from the L members, FillData uses LOrderCode and LVATRate, and Header
        ''' draws its captions from the EL members.
        ''' </summary>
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
        ELEdit
        ELHCompany
        ELHCode
        ELHName
        ELHSurname
        ELHType
        ELHStatus
        ELHTicket
        ELHPG
        ELHCC
        ELBeginDate
        ELEndDate
        ELCalendar
        ELCopyRight
        LVATRate
        LOrderCode
        LStatus
        LCurrent
        LEdit
        ELHOrderCode
        ELHUnit
        ELHProductType
        ELHCustomerType
        ELHValidity
        ELHPartialyProduced
    End Enum
    Private Const TABU As Short = 22
    ''' <summary>
    ''' TABUP pads the end-date caption in Header; TABUC pads the begin-date or calendar caption and
    ''' every filter caption there, through GB.Tabul.
    ''' </summary>
    Private Const TABUP As Short = 8
    Private Const TABUC As Short = 17
    ''' <summary>
    ''' Label collections for grouping levels 1, 2 and 3, searched by FillData with the Code key it
    ''' builds. Make passes Col2 to MakeColLabel on every successful query, and Col4 and Col6 only
    ''' when NbGrp reaches 2 or 3. Being fields, they keep their contents between calls.
    ''' </summary>
    Private Col2 As New GBasic.GCollectionGBString
    Private Col4 As New GBasic.GCollectionGBString
    Private Col6 As New GBasic.GCollectionGBString
    ''' <summary>
    ''' Makes the accounting
    ''' </summary>
    ''' <param name="Company">The selected company</param>
    ''' <param name="Codes">Code list of client</param>
    ''' <param name="Names">Name list of client</param>
    ''' <param name="Surnames">Surname list of client</param>
    ''' <param name="Types">Type list of client</param>
    ''' <param name="Tickets">Ticket list</param>
    ''' <param name="Status">Status list</param>
    ''' <returns>True if it's Ok</returns>
    ''' <remarks>
    ''' </remarks>
    Public Function Make(ByRef Company As GBasic.GBString, _
                         ByRef Orders As GCollectionGCriteria, _
                         ByRef Codes As GCollectionGCriteria, _
                         ByRef Names As GCollectionGCriteria, _
                         ByRef Surnames As GCollectionGCriteria, _
                         ByRef Types As GCollectionGCriteria, _
                         ByRef Status As GCollectionGCriteria, _
                         ByRef Tickets As GCollectionGCriteria, _
                         ByRef Units As GCollectionGCriteria, _
                         ByRef ProductTypes As GCollectionGCriteria, _
                         ByRef CustomerTypes As GCollectionGCriteria, _
                         ByRef Validities As GCollectionGCriteria, _
                         ByRef PGs As GCollectionGCriteria, _
                         ByRef CCs As GCollectionGCriteria, _
                         ByRef PartiallyProduced As GCollectionGCriteria, _
                         ByRef DateDeb As GBasic.GBDate, _
                         ByRef DateEnd As GBasic.GBDate, _
                         ByRef calendarcode As GBasic.GBString, _
                         ByRef grp1 As GDeclaration.EJounalGrpCriteria, _
                         ByRef grp2 As GDeclaration.EJounalGrpCriteria, _
                         ByRef grp3 As GDeclaration.EJounalGrpCriteria, _
                         ByRef NbGrp As Short, _
                         ByRef Detail As Boolean, _
                         ByRef DetailGroup As Boolean, _
                         ByVal StatusBar As GUI.GStatusBar) As Boolean
        ' Make drops to False at the first failing step (clearing the table, building periods,
        ' running the query, labels or filling), and every later database step is then skipped.
        ' The SQL built below has the shape (SELECT ... FROM current orders WHERE ... GROUP BY
        ' ...) UNION (the same over edited orders), optionally with two more branches for orders
        ' that carry their own contract customer, followed by one ORDER BY.
        Dim myResultSet As GBasic.GMDBResultSet = Nothing
        Dim queryTicket As String
        Dim queryCommercial As String = ""
        Dim queryProduced As String
        Dim queryOrder As String
        Dim queryOrderBy As String
        Dim querySort As String
        Dim queryFinal As String
        Dim queryClientComm As String = ""
        Dim queryGrp As String
        Dim queryWhereClientComm As String = ""
        Dim queryGrpByClientComm As String = ""
        Dim myLabels As New GBasic.GCollectionGBString
        Dim Conditions As String = ""
        ' needCC starts as "are there contract-customer criteria", but Regroup can also switch it
        ' on through its ByRef argument when a grouping level is the contract customer; once it is
        ' True the two extra UNION branches are built.
        Dim needCC As Boolean
        Make = True
        needCC = False

        If Not CCs Is Nothing Then
            needCC = CCs.Count > 0
        End If
        queryFinal = ""

        'Init de la table
        Make = GGlobal.MROrderHisto.DeleteAllGROrderHisto(True)

        'Création des périodes si date limite
        If Make AndAlso calendarcode IsNot Nothing Then
            ' Conditions, filled by this call, later takes the place of the plain DateDeb/DateEnd
            ' range in the WHERE clause, so CO.OrderDate is filtered by the calendar's periods.
            Make = GGlobal.MakeTMPPeriods(Company, calendarcode, "CO.OrderDate", Conditions)
        End If

        ' Column list shared by every UNION branch; Quantity and SAmount are the only aggregates,
        ' so every other selected column must also appear, in the same order, in the GROUP BY
        ' built from queryGrpByClientComm and RegroupBy.
        queryOrder = "SELECT SO.TicketCompanyCode,SO.TicketCode,SO.TicketMinUnit"
        queryOrder += ", SO.TicketUsage,SO.TicketPrice,SO.PriceGroupCode"
        queryOrder += ", CO.Code,CO.InternalStatus"
        queryOrder += ", SUM(SO.Quantity) AS Quantity"
        queryOrder += ", SUM(SO.Amount) AS SAmount,SO.TaxRate"
        ' OrderDate is needed when a calendar is used, because FillTable looks up the period from
        ' it, and when a level groups by date, because FillData reads it. The same test adds it to
        ' the GROUP BY below, so the two conditions must stay identical. grp2 and grp3 are tested
        ' even when NbGrp leaves them out.
        If calendarcode IsNot Nothing Or grp1 = GDeclaration.EJounalGrpCriteria.EJGCDate Or grp2 = GDeclaration.EJounalGrpCriteria.EJGCDate Or grp3 = GDeclaration.EJounalGrpCriteria.EJGCDate Then
            queryOrder += ",CO.OrderDate AS OrderDate"
        End If
        ' Regroup runs here with UnionNeeded False so it can raise needCC before the If below
        ' reads it; swapping these two steps would lose the contract-customer branches for a
        ' contract-customer grouping.
        queryGrp = queryOrder & Regroup(NbGrp, grp1, grp2, grp3, needCC, False) 'vb6 needCC with ByRef

        If needCC Then
            ' The contract-customer branches select CO.ContractCustomer_Code at the position where
            ' the main branches select C.ContractCustomer_Code, so the UNION lines the columns up
            ' one for one.
            queryCommercial = queryOrder & Regroup(NbGrp, grp1, grp2, grp3, needCC, True) 'vb6 needCC with byRef
        End If

        ' Both order sources reuse the aliases CO, SO and C, so one WHERE text and one GROUP BY
        ' text serve both FROM clauses.
        queryTicket = " FROM CurrentOrder AS CO,SOCurrentOrder AS SO, Client AS C"
        queryProduced = " FROM EditOrder AS CO,SOEditOrder AS SO, Client AS C"

        queryOrderBy = " WHERE SO.CompanyCode = C.CompanyCode"
        queryOrderBy += " AND SO.Client_Code = C.Code"
        queryOrderBy += " AND CO.CompanyCode = SO.CompanyCode"
        queryOrderBy += " AND CO.Code = SO.Order_Code"
        ' Without a calendar both date bounds are inclusive and formatted for GGC.BaseType.
        If calendarcode Is Nothing Then
            queryOrderBy = queryOrderBy & " AND CO.OrderDate >= " & DateDeb.DateTimeVBtoSQL(GGC.BaseType)
            queryOrderBy = queryOrderBy & " AND CO.OrderDate <= " & DateEnd.DateTimeVBtoSQL(GGC.BaseType)
        Else
            queryOrderBy = queryOrderBy & Conditions
        End If
        ' The company test always applies to CO.CompanyCode; the joins above tie SO and C to the
        ' same company.
        queryOrderBy = queryOrderBy & " AND CO.CompanyCode" & Company.VBtoSQLEgal()

        ' Each criteria fragment is appended in turn. MakePartialProdLimit, shown below, returns
        ' text that starts with " AND" or is empty, which is how these fragments chain without
        ' further separators.
        queryOrderBy = queryOrderBy & MakeLimit(Orders, "CO.Code")
        queryOrderBy = queryOrderBy & MakeLimit(Codes, "C.Code")
        queryOrderBy = queryOrderBy & MakeLimit(Names, "C.Name")
        queryOrderBy = queryOrderBy & MakeLimit(Surnames, "C.Surname")
        queryOrderBy = queryOrderBy & MakeLimit(Types, "C.ClientType")
        queryOrderBy = queryOrderBy & MakeLimit(PGs, "SO.PriceGroupCode")
        ' Ticket criteria are matched against code and usage together, hence the two columns.
        queryOrderBy = queryOrderBy & MakeTicketLimit(Tickets, "SO.TicketCode", "SO.TicketUsage")
        queryOrderBy = queryOrderBy & MakeStatusLimit(Status, "CO.InternalStatus")
        queryOrderBy = queryOrderBy & MakePartialProdLimit(PartiallyProduced)

        If needCC Then
            ' Splits orders by where the contract customer is held. Orders with their own
            ' CO.ContractCustomer_Code go to the extra branches and are filtered on that code. All
            ' others stay in the main branches and are filtered on the client's code just below.
            ' With needCC set, each order therefore falls into exactly one pair of branches.
            queryWhereClientComm = queryOrderBy & MakeCCLimit(CCs, "CO.ContractCustomer_Code")
            queryWhereClientComm += " AND NOT CO.ContractCustomer_Code IS NULL"
            queryOrderBy += " AND CO.ContractCustomer_Code IS NULL"
        End If
        ' Applied whether or not needCC is set, so without the split every order is filtered on
        ' its client's contract customer.
        queryOrderBy = queryOrderBy & MakeCCLimit(CCs, "C.ContractCustomer_Code")

        ' Despite its name, this is the common GROUP BY prefix for every branch; it repeats the
        ' non-aggregated SELECT columns in the same order, TaxRate included.
        queryGrpByClientComm = " GROUP BY SO.TicketCompanyCode,SO.TicketCode"
        queryGrpByClientComm += ", SO.TicketMinUnit, SO.TicketUsage"
        queryGrpByClientComm += ", SO.TicketPrice, SO.PriceGroupCode"
        queryGrpByClientComm += ", CO.Code, CO.InternalStatus"
        queryGrpByClientComm += ", SO.TaxRate"
        If calendarcode IsNot Nothing Or grp1 = GDeclaration.EJounalGrpCriteria.EJGCDate Or grp2 = GDeclaration.EJounalGrpCriteria.EJGCDate Or grp3 = GDeclaration.EJounalGrpCriteria.EJGCDate Then
            queryGrpByClientComm += ",CO.OrderDate"
        End If
        ' queryOrder is reused to hold the main branches' GROUP BY; its SELECT text already lives
        ' in queryGrp.
        queryOrder = queryGrpByClientComm & RegroupBy(NbGrp, grp1, grp2, grp3, False)

        If needCC Then
            queryClientComm = queryGrpByClientComm & RegroupBy(NbGrp, grp1, grp2, grp3, True)
        End If
        ' The ORDER BY follows the last UNION, so it sorts the combined rows by ticket code
        ' descending and then by usage descending.
        querySort = " ORDER BY SO.TicketCode DESC,SO.TicketUsage DESC"
        ' With needCC False the text reads (SELECT ... FROM CurrentOrder ... WHERE ... GROUP BY
        ' ...) UNION (SELECT ... FROM EditOrder ... same WHERE and GROUP BY) ORDER BY ...; a plain
        ' UNION also removes rows that come out identical from both sources.
        queryFinal = "(" & queryGrp & queryTicket & queryOrderBy & queryOrder & ")"
        queryFinal = queryFinal & " UNION "
        queryFinal = queryFinal & "(" & queryGrp & queryProduced & queryOrderBy & queryOrder & ")"

        If needCC Then
            queryFinal = queryFinal & " UNION "
            ' The extra branches use the order-level WHERE and GROUP BY with the same two FROM
            ' clauses, giving four branches in all.
            queryFinal = queryFinal & "(" & queryCommercial & queryTicket & queryWhereClientComm & queryClientComm & ")"
            queryFinal = queryFinal & " UNION "
            queryFinal = queryFinal & "(" & queryCommercial & queryProduced & queryWhereClientComm & queryClientComm & ")"
        End If

        queryFinal = queryFinal & querySort

        If Make Then
            ' The query runs only if the table was cleared and the periods were built; otherwise
            ' myResultSet stays Nothing, which the closing step below allows for.
            Make = GGC.ExecuteQueryWithResultNoNbr(queryFinal, myResultSet)
        End If
        If Make Then
            ' MakeTs fills myLabels, which FillTable searches with company code, ticket code and
            ' minimum unit joined together; rows whose ticket has no label there are skipped.
            Make = MakeTs(Company, Tickets, myLabels)
            ' Label collections are built only for the levels NbGrp uses, the same levels for
            ' which FillTable calls FillData.
            Make = Make AndAlso MakeColLabel(Col2, Company, grp1)
            If NbGrp >= 2 Then
                Make = Make AndAlso MakeColLabel(Col4, Company, grp2)
            End If
            If NbGrp >= 3 Then
                Make = Make AndAlso MakeColLabel(Col6, Company, grp3)
            End If
            Make = Make AndAlso FillTable(myLabels, grp1, grp2, grp3, NbGrp, _
                  myResultSet, calendarcode, Detail, DetailGroup, Units, ProductTypes, CustomerTypes, Validities)
        End If
        ' Every path above falls through to here, so the result set is closed on success and on
        ' failure alike.
        If myResultSet IsNot Nothing Then
            myResultSet.Close()
        End If
        ' Pauses through GB.FSystem.Sleep(500) before returning, whatever the outcome.
        GB.FSystem.Sleep(500)
        Return Make
    End Function

    ''' <summary>
    ''' Turns the partially-produced criteria into a WHERE fragment. A value that trims to
    ''' CStr(True), which is "True", tests SO.Quantity &lt;&gt; SO.RealNumberOfPrinted, and any
    ''' other value tests equality. Consecutive equality criteria share one bracket joined by OR,
    ''' while a non-equality criterion closes an open bracket and is appended with AND. Example:
    ''' equality criteria True then False give " AND ( SO.Quantity &lt;&gt; SO.RealNumberOfPrinted
    ''' OR SO.Quantity = SO.RealNumberOfPrinted) ". A Nothing or empty collection returns an empty
    ''' string.
    ''' </summary>
    Private Function MakePartialProdLimit(ByVal PartialProd As GCollectionGCriteria) As String
        ' Egality starts False by VB default and stays True exactly while a bracket is open.
        Dim Egality As Boolean
        Dim which As String = String.Empty
        Dim temp As String = String.Empty

        If Not PartialProd Is Nothing Then
            If PartialProd.Count > 0 Then
                ' Criteria are read with indexes 1 to Count.
                For q As Short = 1 To PartialProd.Count
                    If Trim(PartialProd(q).Value.Value) = CStr(True) Then
                        temp = "SO.Quantity <> SO.RealNumberOfPrinted"
                    Else
                        temp = "SO.Quantity = SO.RealNumberOfPrinted"
                    End If
                    If PartialProd(q).Egality.Value = True Then
                        '=
                        ' An equality criterion opens the bracket when none is open. A later
                        ' equality criterion joins with OR.
                        If Egality = False Then
                            which = which & " AND ( "
                        Else
                            which = which & " OR "
                        End If
                        Egality = True
                        which += temp
                    Else
                        '<>
                        If Egality = True Then
                            Egality = False
                            ' Closes the open equality group before a non-equality criterion is
                            ' joined with AND.
                            which = which & ") "
                        End If
                        which = which & " AND " & temp
                    End If
                Next q
            End If
            ' Closes a group of equality criteria that runs to the end of the collection, so the
            ' brackets always balance.
            If Egality = True Then
                Egality = False
                which = which & ") "
            End If
        End If
        Return which
    End Function

    ''' <summary>
    ''' Returns the extra SELECT columns for each grouping level up to NbGrp, in level order. Client
    ''' code and order code get the aliases ClientCode and OrderCode, which FillData reads back by
    ''' name. Time, product, customer, ticket, date, price group and VAT rate add nothing here,
    ''' because FillData takes them from the base columns or from the ticket. For the contract
    ''' customer, UnionNeeded picks the order's or the client's column, and the client variant also
    ''' sets NeedUnion.
    ''' </summary>
    Private Function Regroup(ByVal NbGrp As Short, _
                            ByVal grp1 As GDeclaration.EJounalGrpCriteria, _
                            ByVal grp2 As GDeclaration.EJounalGrpCriteria, _
                            ByVal grp3 As GDeclaration.EJounalGrpCriteria, _
                            ByRef NeedUnion As Boolean, _
                            ByVal UnionNeeded As Boolean) As String
        Dim Conditions As String = ""

        Select Case grp1
            Case GDeclaration.EJounalGrpCriteria.EJGCClientCode
                Conditions += ", C.Code AS ClientCode"
            Case GDeclaration.EJounalGrpCriteria.EJGCClientName
                Conditions += ", C.Name"
            Case GDeclaration.EJounalGrpCriteria.EJGCClientSurname
                Conditions += ", C.Surname"
            Case GDeclaration.EJounalGrpCriteria.EJGCClientNameSurname
                Conditions += ", C.Name, C.Surname"
            Case GDeclaration.EJounalGrpCriteria.EJGCClientCodeNameSurname
                Conditions += ", C.Code AS ClientCode, C.Name, C.Surname"
            Case GDeclaration.EJounalGrpCriteria.EJGCClientType
                Conditions += ", C.ClientType"
            Case GDeclaration.EJounalGrpCriteria.EJGCOrder
                Conditions += ", CO.Code AS OrderCode"
            Case GDeclaration.EJounalGrpCriteria.EJGCContractCustomer
                ' Example: grouping by contract customer with no CC criteria adds ",
                ' C.ContractCustomer_Code" and sets NeedUnion, which is how Make comes to build
                ' the extra branches anyway.
                If UnionNeeded Then
                    Conditions += ", CO.ContractCustomer_Code"
                Else
                    Conditions += ", C.ContractCustomer_Code"
                    NeedUnion = True
                End If
            Case Else
        End Select
        ' Levels 2 and 3 are read only when NbGrp allows, so grp2 and grp3 can hold anything when
        ' they are out of range.
        If NbGrp >= 2 Then
            Select Case grp2
                Case GDeclaration.EJounalGrpCriteria.EJGCClientCode
                    Conditions += ", C.Code AS ClientCode"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientName
                    Conditions += ", C.Name"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientSurname
                    Conditions += ", C.Surname"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientNameSurname
                    Conditions += ", C.Name, C.Surname"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientCodeNameSurname
                    Conditions += ", C.Code AS ClientCode, C.Name, C.Surname"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientType
                    Conditions += ", C.ClientType"
                Case GDeclaration.EJounalGrpCriteria.EJGCOrder
                    Conditions += ", CO.Code AS OrderCode"
                Case GDeclaration.EJounalGrpCriteria.EJGCContractCustomer
                    If UnionNeeded Then
                        Conditions += ", CO.ContractCustomer_Code"
                    Else
                        Conditions += ", C.ContractCustomer_Code"
                        NeedUnion = True
                    End If
                Case Else
            End Select
        End If
        If NbGrp >= 3 Then
            Select Case grp3
                Case GDeclaration.EJounalGrpCriteria.EJGCClientCode
                    Conditions += ", C.Code AS ClientCode"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientName
                    Conditions += ", C.Name"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientSurname
                    Conditions += ", C.Surname"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientNameSurname
                    Conditions += ", C.Name, C.Surname"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientCodeNameSurname
                    Conditions += ", C.Code AS ClientCode, C.Name, C.Surname"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientType
                    Conditions += ", C.ClientType"
                Case GDeclaration.EJounalGrpCriteria.EJGCOrder
                    Conditions += ", CO.Code AS OrderCode"
                Case GDeclaration.EJounalGrpCriteria.EJGCContractCustomer
                    If UnionNeeded Then
                        Conditions += ", CO.ContractCustomer_Code"
                    Else
                        Conditions += ", C.ContractCustomer_Code"
                        NeedUnion = True
                    End If
                Case Else
            End Select
        End If
        Regroup = Conditions
    End Function
    ''' <summary>
    ''' Mirrors Regroup for the GROUP BY clause, with the same columns per level and per UnionNeeded
    ''' choice but without aliases, since GROUP BY names the source columns. A case added to one
    ''' must be added to the other with the same columns, or the SELECT lists a column the grouping
    ''' does not cover. Unlike Regroup, it leaves the union flag alone.
    ''' </summary>
    Private Function RegroupBy(ByVal NbGrp As Short, _
                            ByVal grp1 As GDeclaration.EJounalGrpCriteria, _
                            ByVal grp2 As GDeclaration.EJounalGrpCriteria, _
                            ByVal grp3 As GDeclaration.EJounalGrpCriteria, _
                            ByVal UnionNeeded As Boolean) As String
        Dim Conditions As String = ""
        Select Case grp1
            Case GDeclaration.EJounalGrpCriteria.EJGCClientCode
                Conditions += ", C.Code"
            Case GDeclaration.EJounalGrpCriteria.EJGCClientName
                Conditions += ", C.Name"
            Case GDeclaration.EJounalGrpCriteria.EJGCClientSurname
                Conditions += ", C.Surname"
            Case GDeclaration.EJounalGrpCriteria.EJGCClientNameSurname
                Conditions += ", C.Name, C.Surname"
            Case GDeclaration.EJounalGrpCriteria.EJGCClientCodeNameSurname
                Conditions += ", C.Code, C.Name, C.Surname"
            Case GDeclaration.EJounalGrpCriteria.EJGCClientType
                Conditions += ", C.ClientType"
            Case GDeclaration.EJounalGrpCriteria.EJGCOrder
                Conditions += ", CO.Code"
            Case GDeclaration.EJounalGrpCriteria.EJGCContractCustomer
                If UnionNeeded Then
                    Conditions += ", CO.ContractCustomer_Code"
                Else
                    Conditions += ", C.ContractCustomer_Code"
                End If
            Case Else
        End Select
        If NbGrp >= 2 Then
            Select Case grp2
                Case GDeclaration.EJounalGrpCriteria.EJGCClientCode
                    Conditions += ", C.Code"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientName
                    Conditions += ", C.Name"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientSurname
                    Conditions += ", C.Surname"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientNameSurname
                    Conditions += ", C.Name, C.Surname"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientCodeNameSurname
                    Conditions += ", C.Code, C.Name, C.Surname"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientType
                    Conditions += ", C.ClientType"
                Case GDeclaration.EJounalGrpCriteria.EJGCOrder
                    Conditions += ", CO.Code"
                Case GDeclaration.EJounalGrpCriteria.EJGCContractCustomer
                    If UnionNeeded Then
                        Conditions += ", CO.ContractCustomer_Code"
                    Else
                        Conditions += ", C.ContractCustomer_Code"
                    End If
                Case Else
            End Select
        End If
        If NbGrp >= 3 Then
            Select Case grp3
                Case GDeclaration.EJounalGrpCriteria.EJGCClientCode
                    Conditions += ", C.Code"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientName
                    Conditions += ", C.Name"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientSurname
                    Conditions += ", C.Surname"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientNameSurname
                    Conditions += ", C.Name, C.Surname"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientCodeNameSurname
                    Conditions += ", C.Code, C.Name, C.Surname"
                Case GDeclaration.EJounalGrpCriteria.EJGCClientType
                    Conditions += ", C.ClientType"
                Case GDeclaration.EJounalGrpCriteria.EJGCOrder
                    Conditions += ", CO.Code"
                Case GDeclaration.EJounalGrpCriteria.EJGCContractCustomer
                    If UnionNeeded Then
                        Conditions += ", CO.ContractCustomer_Code"
                    Else
                        Conditions += ", C.ContractCustomer_Code"
                    End If
                Case Else
            End Select
        End If
        RegroupBy = Conditions
    End Function
    ''' <summary>
    ''' Walks the result set and writes one GROrderHisto row per accepted record through the single
    ''' MyRecord instance. A row is dropped when its ticket has no label in Ts, when its quantity
    ''' and amount are both zero, or when its order date falls in no calendar period. It is also
    ''' dropped when the ticket cannot be loaded or fails the product-type, customer-type, unit or
    ''' validity filter. A failed currency conversion or insert stops the walk and makes the
    ''' function return False.
    ''' </summary>
    Private Function FillTable(ByVal Ts As GBasic.GCollectionGBString, _
         ByRef grp1 As GDeclaration.EJounalGrpCriteria, _
         ByRef grp2 As GDeclaration.EJounalGrpCriteria, _
         ByRef grp3 As GDeclaration.EJounalGrpCriteria, _
         ByRef NbGrp As Short, _
         ByRef MyResult As GBasic.GMDBResultSet, _
         ByRef calendarcode As GBasic.GBString, _
         ByRef Detail As Boolean, _
         ByRef DetailGroup As Boolean, ByRef Units As GCollectionGCriteria, _
         ByRef ProductTypes As GCollectionGCriteria, _
         ByRef CustomerTypes As GCollectionGCriteria, _
         ByRef Validities As GCollectionGCriteria) As Boolean

        Dim EuroAmount As Double
        Dim EuroPrice As Double
        Dim Itt As Integer
        ' One record object serves every insert; fields a pass does not assign keep the values of
        ' the previous insert.
        Dim MyRecord As New GROrderHisto
        ' FindSalePeriod fills mPeriod only when a calendar is given; otherwise the period fields
        ' copied into each record come from this freshly created GPeriod.
        Dim mPeriod As New GData.GPeriod
        Dim mDate As New GBasic.GBDate
        Dim [Continue] As Boolean = True
        Dim ValidPeriod As Boolean = True
        Dim mTicket As GData.GTicket = Nothing
        Dim ticketUsage As Integer = 0
        Dim ProductTypeCodeFilterList As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)()
        Dim ProductTypeLabelFilterList As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)()
        Dim CustomerTypeCodeFilterList As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)()
        Dim CustomerTypeLabelFilterList As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)()
        Dim UnitCodeFilterList As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)()
        Dim UnitLabelFilterList As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)()
        Dim ValidityCodeFilterList As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)()
        Dim ValidityLabelFilterList As System.Collections.Generic.List(Of String) = New System.Collections.Generic.List(Of String)()
        ' Each criteria collection is split into code and label lists once, before the loop, and
        ' reused by ValidateValueInFilter for every row.
        Call GetCodesInCriterion(ProductTypes, ProductTypeCodeFilterList, ProductTypeLabelFilterList)
        Call GetCodesInCriterion(CustomerTypes, CustomerTypeCodeFilterList, CustomerTypeLabelFilterList)
        Call GetCodesInCriterion(Units, UnitCodeFilterList, UnitLabelFilterList)
        Call GetCodesInCriterion(Validities, ValidityCodeFilterList, ValidityLabelFilterList)
        If MyResult.EOF = False Then
            ' MoveNext runs only while Continue holds, so after a failure the loop ends on the
            ' failing row instead of advancing.
            While MyResult.EOF = False And [Continue] = True
                ' Example key: trimmed company "C1", ticket "T5" and minimum unit 2 give "C1T52".
                MyRecord.Label = Ts.FindItem(TrimObj(MyResult.rdoColumns("TicketCompanyCode").Value) & _
                                             TrimObj(MyResult.rdoColumns("TicketCode").Value) & _
                                             TrimObj(MyResult.rdoColumns("TicketMinUnit").Value))
                ' ValidPeriod becomes the general keep-this-row flag from here on; Or evaluates
                ' both numeric tests, so both columns are converted for every labelled row.
                ValidPeriod = Not MyRecord.Label Is Nothing AndAlso MyRecord.Label.Value <> "" AndAlso _
                                (CDbl(MyResult.rdoColumns("Quantity").Value) <> 0 Or CDbl(MyResult.rdoColumns("SAmount").Value) <> 0)

                If ValidPeriod Then
                    If Not calendarcode Is Nothing Then
                        ' OrderDate is present because Make selects it whenever a calendar is
                        ' given.
                        mDate.Value = CDate(MyResult.rdoColumns("OrderDate").Value)
                        ValidPeriod = FindSalePeriod(mDate, mPeriod)
                    End If
                End If


                If ValidPeriod Then
                    ' The ticket is loaded from company, code and minimum unit; its product type,
                    ' customer type and unit drive the filters below and later FillData.
                    mTicket = GData.GDataProxy.GetTicket(New GBasic.GBString(TrimObj(MyResult.rdoColumns("TicketCompanyCode").Value)), _
                                                         New GBasic.GBString(TrimObj(MyResult.rdoColumns("TicketCode").Value)), _
                                                         CShort(TrimObj(MyResult.rdoColumns("TicketMinUnit").Value)))
                    ' ticketUsage is an Integer, so the trimmed text is converted implicitly, and
                    ' a non-numeric usage raises a conversion error.
                    ticketUsage = Trim(CStr(MyResult.rdoColumns("TicketUsage").Value))
                    ValidPeriod = Not (mTicket Is Nothing)
                    If ValidPeriod Then
                        ' Codes are upper-cased before matching, and each filter runs only if the
                        ' previous one passed.
                        ValidPeriod = GGlobal.ValidateValueInFilter(mTicket.ProductType_Code.Value.ToUpper(), ProductTypeCodeFilterList, ProductTypeLabelFilterList)
                    End If
                    If ValidPeriod Then
                        ValidPeriod = GGlobal.ValidateValueInFilter(mTicket.CustomerType_Code.Value.ToUpper(), CustomerTypeCodeFilterList, CustomerTypeLabelFilterList)
                    End If
                    If ValidPeriod Then
                        ValidPeriod = GGlobal.ValidateValueInFilter(mTicket.Unit_Code.Value.ToUpper(), UnitCodeFilterList, UnitLabelFilterList)
                    End If
                    If ValidPeriod Then
                        ' The validity key is the upper-cased unit code followed by the usage
                        ' without padding: unit "u" with usage 3 gives "U3", whereas the Ticket
                        ' column and the time level pad the usage to "03".
                        ValidPeriod = GGlobal.ValidateValueInFilter(mTicket.Unit_Code.Value.ToUpper() + ticketUsage.ToString(), ValidityCodeFilterList, ValidityLabelFilterList)
                    End If

                End If

                If ValidPeriod Then

                    ' Period fields come from mPeriod, identifiers and totals from the result
                    ' columns; InternalStatus is narrowed with CByte and Quantity with CInt.
                    MyRecord.PeriodStartDate.Value = mPeriod.StartDate.Value
                    MyRecord.PeriodEndDate.Value = mPeriod.EndDate.Value
                    MyRecord.PeriodLabel.Value = mPeriod.PeriodType_Code.Value
                    MyRecord.CompanyCode.SQLToVB(MyResult.rdoColumns("TicketCompanyCode").Value)
                    MyRecord.OrderCode.SQLToVB(MyResult.rdoColumns("Code").Value)
                    MyRecord.Status = CByte(MyResult.rdoColumns("InternalStatus").Value)
                    ' The stored ticket is its code plus the usage padded to two digits, e.g. "T5"
                    ' with usage 3 gives "T503".
                    MyRecord.Ticket.Value = mTicket.Code.Value & ticketUsage.ToString("00")
                    MyRecord.Price.Value = CDbl(MyResult.rdoColumns("TicketPrice").Value)
                    MyRecord.Quantity = CInt(MyResult.rdoColumns("Quantity").Value)
                    MyRecord.Amount.Value = CDbl(MyResult.rdoColumns("SAmount").Value)
                    MyRecord.PriceGroupCode.Value = TrimObj(MyResult.rdoColumns("PriceGroupCode").Value)
                    ' With a second currency, price and amount are both converted. A failed price
                    ' conversion clears Continue and leaves EuroPrice unchanged, and a failed
                    ' amount conversion does the same for EuroAmount. The record is still inserted
                    ' below, and the loop then stops.
                    If GD.SecondCurrency IsNot Nothing Then
                        [Continue] = GD.MainCurrency.Convert(MyRecord.Price.Value, GD.SecondCurrency, EuroPrice)
                        If [Continue] = True Then
                            MyRecord.EuroPrice.Value = EuroPrice
                        End If
                        If GD.MainCurrency.Convert(MyRecord.Amount.Value, GD.SecondCurrency, EuroAmount) Then
                            MyRecord.EuroAmount.Value = EuroAmount
                        Else
                            [Continue] = False
                        End If
                    End If
                    MyRecord.Valid.Value = True    'cas de l'impression de la grande table

                    ' Grouping columns are filled only in grouped mode: Col1 and Col2 hold level
                    ' 1's code and label, Col3 and Col4 level 2's, and Col5 and Col6 level 3's,
                    ' while the columns of unused levels are blanked.
                    If DetailGroup Then
                        FillData(grp1, Detail, MyResult, mTicket, ticketUsage, Col2, MyRecord.Col1, MyRecord.Col2)
                        If NbGrp >= 2 Then
                            FillData(grp2, Detail, MyResult, mTicket, ticketUsage, Col4, MyRecord.Col3, MyRecord.Col4)
                        Else
                            MyRecord.Col3.Value = ""
                            MyRecord.Col4.Value = ""
                        End If
                        If NbGrp >= 3 Then
                            FillData(grp3, Detail, MyResult, mTicket, ticketUsage, Col6, MyRecord.Col5, MyRecord.Col6)
                        Else
                            MyRecord.Col5.Value = ""
                            MyRecord.Col6.Value = ""
                        End If
                    End If
                    ' AddNew(False) inserts the current field values; Itt counts successful
                    ' inserts, and a failed insert stops the loop with a False result.
                    If MyRecord.AddNew(False) Then
                        Itt = Itt + 1
                    Else
                        [Continue] = False
                    End If
                End If
                If [Continue] Then
                    MyResult.MoveNext()
                End If
            End While
        End If
        ' True when the whole result set was read, even if no row was kept.
        FillTable = [Continue]
    End Function

    ''' <summary>
    ''' Sets the code and label columns for one grouping level. The first Select writes colCode and,
    ''' for most criteria, a lookup key Code. The second Select turns that key into the label
    ''' through FindStringValue. The exceptions are the date, which sets its label directly, the
    ''' ticket, which uses the ticket's own label unless detail is on, and the time level, which
    ''' asks FindBestValidityLabel.
    ''' </summary>
    Private Sub FillData(ByVal grp As GDeclaration.EJounalGrpCriteria, _
                               ByVal detail As Boolean, _
                               ByVal myResult As GBasic.GMDBResultSet, _
                               ByVal Ticket As GData.GTicket, _
                               ByVal TicketUsage As Integer, _
                               ByVal LabelList As GBasic.GCollectionGBString, _
                               ByRef colCode As GBasic.GBString, _
                               ByRef colLabel As GBasic.GBString)

        ' Code is recreated on each call, so no key leaks from one level to the next.
        Dim Code As New GBasic.GBString
        Select Case grp
            Case GDeclaration.EJounalGrpCriteria.EJGCTime
                ' Example: unit "U" with usage 3 gives the code "U03".
                colCode.Value = Ticket.Unit_Code.Value & TicketUsage.ToString("00")
            Case GDeclaration.EJounalGrpCriteria.EJGCProduct
                colCode.Value = Ticket.ProductType_Code.Value
                ' Keys join the owning company code with the code, e.g. company "C1" and product
                ' type "P" give "C1P"; the product-customer key below uses the ticket's own
                ' company code instead.
                Code.Value = Ticket.ProductType_CompanyCode.Value & Ticket.ProductType_Code.Value
            Case GDeclaration.EJounalGrpCriteria.EJGCCustomer
                colCode.Value = Ticket.CustomerType_Code.Value
                Code.Value = Ticket.CustomerType_CompanyCode.Value & Ticket.CustomerType_Code.Value
            Case GDeclaration.EJounalGrpCriteria.EJGCProductCustomer
                colCode.Value = Ticket.ProductType_Code.Value & Ticket.CustomerType_Code.Value
                Code.Value = Ticket.CompanyCode.Value & Ticket.ProductType_Code.Value & _
                             Ticket.CustomerType_Code.Value
            Case GDeclaration.EJounalGrpCriteria.EJGCTicket
                colCode.Value = Ticket.Code.Value & TicketUsage.ToString("00")
                Code.Value = ""
            Case GDeclaration.EJounalGrpCriteria.EJGCDate
                ' Date levels store DateFormatStringRevDB as the code and DateFormatString as the
                ' label; the second Select leaves this label alone.
                Dim myDate As New GBasic.GBDate(CDate(myResult.rdoColumns("OrderDate").Value))
                colCode.Value = myDate.DateFormatStringRevDB
                colLabel.Value = myDate.DateFormatString
            Case GDeclaration.EJounalGrpCriteria.EJGCPriceGroup
                colCode.SQLToVB(myResult.rdoColumns("PriceGroupCode").Value)
                ' Price-group and contract-customer keys join the ticket's company code with the
                ' code just read.
                Code.Value = TrimObj(myResult.rdoColumns("TicketCompanyCode").Value) & colCode.Value
            Case GDeclaration.EJounalGrpCriteria.EJGCContractCustomer
                ' Reads the unprefixed ContractCustomer_Code column, the name that both the
                ' client-level and the order-level branches produce.
                colCode.SQLToVB(myResult.rdoColumns("ContractCustomer_Code").Value)
                Code.Value = TrimObj(myResult.rdoColumns("TicketCompanyCode").Value) & colCode.Value
            Case GDeclaration.EJounalGrpCriteria.EJGCOrder
                colCode.SQLToVB(myResult.rdoColumns("OrderCode").Value)
                ' For the order level the key is the LOrderCode message text rather than the order
                ' code, so every order gets the label stored under that text.
                Code.Value = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LOrderCode)
            Case GDeclaration.EJounalGrpCriteria.EJGCVATRate
                ' The trimmed tax rate is converted to Double before storing, and the code column
                ' then becomes the VAT caption, a space, the rate and " %".
                colCode.SQLToVB(CDbl(TrimObj(myResult.rdoColumns("TaxRate").Value)))
                colCode.Value = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LVATRate) & " " & colCode.Value & " %"
                Code.Value = ""
            Case GDeclaration.EJounalGrpCriteria.EJGCClientCode
                colCode.SQLToVB(myResult.rdoColumns("ClientCode").Value)
                Code.Value = ""
            Case GDeclaration.EJounalGrpCriteria.EJGCClientName
                colCode.SQLToVB(myResult.rdoColumns("Name").Value)
                Code.Value = ""
            Case GDeclaration.EJounalGrpCriteria.EJGCClientSurname
                colCode.SQLToVB(myResult.rdoColumns("Surname").Value)
                Code.Value = ""
            Case GDeclaration.EJounalGrpCriteria.EJGCClientNameSurname
                ' Name-based codes trim each part and join the parts with single spaces, e.g. "N"
                ' and "S" give "N S".
                colCode.SQLToVB(TrimObj(myResult.rdoColumns("Name").Value) & " " & TrimObj(myResult.rdoColumns("Surname").Value))
                Code.Value = ""
            Case GDeclaration.EJounalGrpCriteria.EJGCClientType
                colCode.SQLToVB(myResult.rdoColumns("ClientType").Value)
                Code.Value = ""
            Case GDeclaration.EJounalGrpCriteria.EJGCClientCodeNameSurname
                colCode.SQLToVB(TrimObj(myResult.rdoColumns("ClientCode").Value) & " " & TrimObj(myResult.rdoColumns("Name").Value) & " " & TrimObj(myResult.rdoColumns("Surname").Value))
                Code.Value = ""
            Case Else
        End Select

        Select Case grp
            ' Date has no action here so the label set above survives.
            Case GDeclaration.EJounalGrpCriteria.EJGCDate
            Case GDeclaration.EJounalGrpCriteria.EJGCTicket
                ' In detail mode the ticket label is left as it was.
                If Not detail Then
                    colLabel.Value = Ticket.Label.Value
                End If
            Case GDeclaration.EJounalGrpCriteria.EJGCTime
                ' The time label comes from the unit's company, code and usage rather than from
                ' LabelList.
                colLabel.Value = FindBestValidityLabel(Ticket.Unit_CompanyCode.Value, Ticket.Unit_Code.Value, TicketUsage)
            Case GDeclaration.EJounalGrpCriteria.EJGCProduct, GDeclaration.EJounalGrpCriteria.EJGCProductCustomer, GDeclaration.EJounalGrpCriteria.EJGCPriceGroup
                colLabel.Value = FindStringValue(LabelList, Code.Value)
            Case Else
                colLabel.Value = FindStringValue(LabelList, Code.Value)
        End Select

    End Sub

    ''' <summary>
    ''' Edits the report
    ''' </summary>
    ''' <param name="destination">The report destination</param>
    ''' <remarks>
    ''' </remarks>
    Public Sub Edit(ByRef destination As Short, _
                    ByRef grp1 As GDeclaration.EJounalGrpCriteria, _
                    ByRef grp2 As GDeclaration.EJounalGrpCriteria, _
                    ByRef grp3 As GDeclaration.EJounalGrpCriteria, _
                    ByRef NbGrp As Short, _
                    ByRef Detail As Boolean, _
                    ByRef DetailGroup As Boolean, _
                    ByRef RTitle As GBasic.GBString, _
                    ByRef calendarcode As GBasic.GBString)
        ' Sets the title, fills formula slots 6 to 29, picks the report file from configuration
        ' and starts the report on the given destination. Header begins with GRCI.CR.Reset() and
        ' uses slots 0 to 4, so the two sets of formulas do not overlap.
        Dim Result As String = ""
        Dim Symbol As String
        Dim Valid As Boolean
        Dim x As Short

        Valid = True
        ' A caller-supplied title wins. Otherwise grouped mode builds one from the level messages,
        ' e.g. grp1 product, grp2 date and Detail set give LTitleProd, " ", LTitleDate2, " ",
        ' LTitleDetail, while simple mode uses LTitleSimple alone.
        If RTitle.Value = "" Then
            If DetailGroup Then 'Detail
                Select Case grp1
                    Case GDeclaration.EJounalGrpCriteria.EJGCTime
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitle)

                    Case GDeclaration.EJounalGrpCriteria.EJGCProduct
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleProd)
                    Case GDeclaration.EJounalGrpCriteria.EJGCCustomer
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleCust)
                    Case GDeclaration.EJounalGrpCriteria.EJGCProductCustomer
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleProdCust)
                    Case GDeclaration.EJounalGrpCriteria.EJGCTicket
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleTicket)
                    Case GDeclaration.EJounalGrpCriteria.EJGCDate
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleDate)
                    Case GDeclaration.EJounalGrpCriteria.EJGCPriceGroup
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitlePriceGroup)
                    Case GDeclaration.EJounalGrpCriteria.EJGCContractCustomer
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleContractcustomer)
                    Case GDeclaration.EJounalGrpCriteria.EJGCOrder
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleOrderCode)

                    Case GDeclaration.EJounalGrpCriteria.EJGCVATRate
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleVATRate)
                    Case GDeclaration.EJounalGrpCriteria.EJGCClientCode
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientCode)
                    Case GDeclaration.EJounalGrpCriteria.EJGCClientName
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientName)
                    Case GDeclaration.EJounalGrpCriteria.EJGCClientSurname
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientSurname)
                    Case GDeclaration.EJounalGrpCriteria.EJGCClientType
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientType)
                    Case GDeclaration.EJounalGrpCriteria.EJGCClientNameSurname
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientNameSurname)
                    Case GDeclaration.EJounalGrpCriteria.EJGCClientCodeNameSurname
                        GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientCodeNameSurname)
                    Case Else
                End Select
                ' Levels 2 and 3 append the fragment members ending in 2, each preceded by a
                ' space.
                If NbGrp >= 2 Then
                    Select Case grp2
                        Case GDeclaration.EJounalGrpCriteria.EJGCTime
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitle2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCProduct
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleProd2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleCust2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCProductCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleProdCust2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCTicket
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleTicket2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCDate
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleDate2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCPriceGroup
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitlePriceGroup2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCContractCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleContractcustomer2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCOrder
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleOrderCode2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCVATRate
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleVATRate2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCClientCode
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientCode2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCClientName
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientName2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCClientSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientSurname2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCClientType
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientType2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCClientNameSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientNameSurname2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCClientCodeNameSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientCodeNameSurname2)
                        Case Else
                    End Select
                End If
                If NbGrp >= 3 Then
                    Select Case grp3
                        Case GDeclaration.EJounalGrpCriteria.EJGCTime
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitle2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCProduct
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleProd2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleCust2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCProductCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleProdCust2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCTicket
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleTicket2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCDate
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleDate2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCPriceGroup
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitlePriceGroup2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCContractCustomer
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleContractcustomer2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCOrder
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleOrderCode2)

                        Case GDeclaration.EJounalGrpCriteria.EJGCVATRate
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleVATRate2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCClientCode
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientCode2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCClientName
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientName2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCClientSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientSurname2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCClientType
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientType2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCClientNameSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientNameSurname2)
                        Case GDeclaration.EJounalGrpCriteria.EJGCClientCodeNameSurname
                            GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleClientCodeNameSurname2)
                        Case Else
                    End Select
                End If
                If Detail Then
                    GRCI.CR.ReportTitle = GRCI.CR.ReportTitle & " " & GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleDetail)
                End If
            Else 'simple
                GRCI.CR.ReportTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTitleSimple)

            End If
        Else
            GRCI.CR.ReportTitle = RTitle.Value
        End If
        ' The window title copies the final report title.
        GRCI.CR.WindowTitle = GRCI.CR.ReportTitle

        ' Every slot below is x plus a fixed offset from 0 to 23, i.e. slots 6 to 29.
        x = 6
        'Formules textes
        GRCI.CR.set_FFormulas(CShort(x + 0), "FGH1Company='" + GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LCompany)) & "'")
        GRCI.CR.set_FFormulas(CShort(x + 1), "FGH1Ticket='" + GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTicket)) & "'")
        GRCI.CR.set_FFormulas(CShort(x + 2), "FGH1Label='" + GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LLabel)) & "'")
        GRCI.CR.set_FFormulas(CShort(x + 3), "FGH1Price='" + GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LPrice)) & "'")
        GRCI.CR.set_FFormulas(CShort(x + 4), "FGH1Quantity='" + GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LQuantity)) & "'")
        GRCI.CR.set_FFormulas(CShort(x + 5), "FGH1Amount='" + GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LAmount)) & "'")
        GRCI.CR.set_FFormulas(CShort(x + 6), "FGF1Total='" + GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LTotal)) & "'")
        GRCI.CR.set_FFormulas(CShort(x + 7), "FRFGeneral='" + GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LGeneral)) & "'")

        ' Example: with code "ABC", WithBlank and SymbolFirst set, the symbol is "ABC "; without
        ' SymbolFirst it is " ABC". Without WithBlank it stays "ABC".
        Symbol = GD.MainCurrency.CodeAlpha.VBtoCR
        If GD.MainCurrency.WithBlank.Value Then
            If GD.MainCurrency.SymbolFirst.Value Then
                Symbol = Symbol & " "
            Else
                Symbol = " " & Symbol
            End If
        End If
        GRCI.CR.set_FFormulas(CShort(x + 8), "FCodeAlpha='" & Symbol & "'")
        GRCI.CR.set_FFormulas(CShort(x + 9), "FFormat='" & GD.MainCurrency.CFormat.VBtoCR & "'")
        ' Second-currency formulas in slots 16, 17, 24 and 25 are set only when a second currency
        ' exists, the same condition under which FillTable fills the converted price and amount.
        If GD.SecondCurrency IsNot Nothing Then
            GRCI.CR.set_FFormulas(CShort(x + 10), "FCodeAlphaEuro=' " & GD.SecondCurrency.CodeAlpha.VBtoCR & "'")
            GRCI.CR.set_FFormulas(CShort(x + 11), "FFormatEuro='" & GD.SecondCurrency.CFormat.VBtoCR & "'")
        End If

        ' FIsDate, FIsDate2 and FIsDate3 give "1" or "0" for each level being a date; grp2 and
        ' grp3 are tested even when NbGrp leaves those levels out.
        If grp1 = GDeclaration.EJounalGrpCriteria.EJGCDate Then
            GRCI.CR.set_FFormulas(CShort(x + 12), "FIsDate='1'")
        Else
            GRCI.CR.set_FFormulas(CShort(x + 12), "FIsDate='0'")
        End If
        If grp2 = GDeclaration.EJounalGrpCriteria.EJGCDate Then
            GRCI.CR.set_FFormulas(CShort(x + 13), "FIsDate2='1'")
        Else
            GRCI.CR.set_FFormulas(CShort(x + 13), "FIsDate2='0'")
        End If
        If grp3 = GDeclaration.EJounalGrpCriteria.EJGCDate Then
            GRCI.CR.set_FFormulas(CShort(x + 14), "FIsDate3='1'")
        Else
            GRCI.CR.set_FFormulas(CShort(x + 14), "FIsDate3='0'")
        End If
        ' Str puts a leading space before a non-negative number, which Trim removes, so NbGrp 2
        ' gives FNbGrp='2'.
        GRCI.CR.set_FFormulas(CShort(x + 15), "FNbGrp='" + Trim(Str(NbGrp)) & "'")
        ' IIf returns 1 or 0, which the concatenation turns into text.
        GRCI.CR.set_FFormulas(CShort(x + 16), "FDetailGroup='" & IIf(DetailGroup, 1, 0) & "'")
        If Not calendarcode Is Nothing Then
            ' The calendar code is written as is, without GB.VBtoCR; no calendar gives an empty
            ' text.
            GRCI.CR.set_FFormulas(CShort(x + 17), "FCalendarCode='" & calendarcode.Value + "'")
        Else
            GRCI.CR.set_FFormulas(CShort(x + 17), "FCalendarCode=''")
        End If

        If GD.SecondCurrency IsNot Nothing Then
            GRCI.CR.set_FFormulas(CShort(x + 18), "FGH1EuroPrice='" + GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LPriceEuro) & " " & GD.SecondCurrency.Label.Value) & "'")
            GRCI.CR.set_FFormulas(CShort(x + 19), "FGH1AmountEuro='" + GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LAmountEuro) & " " & GD.SecondCurrency.Label.Value) & "'")
        End If
        GRCI.CR.set_FFormulas(CShort(x + 20), "FCurrent='" + GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LCurrent)) & "'")
        GRCI.CR.set_FFormulas(CShort(x + 21), "FEdit='" + GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LEdit)) & "'")
        ' Detail selects the "Report" configuration entry and the price-group caption; otherwise
        ' "ReportSimple" is read and slot 28 gets an empty formula. Result receives the configured
        ' file name in both cases.
        If Detail Then
            Valid = GGlobal.Config.ReadString("OrderHisto", "Report", "", Result, False) 'vb6 result with byRef
            GRCI.CR.set_FFormulas(CShort(x + 22), "FGH1PriceGroupCode='" + GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.LPriceGroup)) & "'")
        Else
            Valid = GGlobal.Config.ReadString("OrderHisto", "ReportSimple", "", Result, False) 'vb6 result with byRef
            GRCI.CR.set_FFormulas(CShort(x + 22), "")
        End If

        ' FSymbolPlace repeats the SymbolFirst choice as "Before" or "After".
        GRCI.CR.set_FFormulas(CShort(x + 23), "FSymbolPlace='" & IIf(GD.MainCurrency.SymbolFirst.Value, "Before", "After") & "'")

        '************************************

        GRCI.CR.ReportFileName = GB.G7Path & "\" & Result
        ' The report file is GB.G7Path joined with the configured name, and destination is passed
        ' through unchanged.
        GRCI.CR.Destination = destination
        GRCI.CR.WindowState = FormWindowState.Maximized

        'Déclaration des Formules textes

        GRCI.InitCR()

        '*********************************
        'Ecrit les différents champs dans le rapport
        GRCI.CR.Action = 1
    End Sub

    ''' <summary>
    ''' Fill the header
    ''' </summary>
    ''' <param name="Company">The selected company</param>
    ''' <param name="Codes">Code list of clients</param>
    ''' <param name="Names">Name list of clients</param>
    ''' <param name="Surnames">Surname list of clients</param>
    ''' <param name="Types">Type list of clients</param>
    ''' <param name="Tickets">Ticket list</param>
    ''' <remarks>
    ''' </remarks>
    Public Sub Header(ByRef Company As GData.GCompany, _
                      ByRef companys As String, _
                      ByRef Orders As GCollectionGCriteria, _
                      ByRef Codes As GCollectionGCriteria, _
                      ByRef Names As GCollectionGCriteria, _
                      ByRef Surnames As GCollectionGCriteria, _
                      ByRef Types As GCollectionGCriteria, _
                      ByRef Status As GCollectionGCriteria, _
                      ByRef Tickets As GCollectionGCriteria, _
                      ByRef Units As GCollectionGCriteria, _
                      ByRef ProductTypes As GCollectionGCriteria, _
                      ByRef CustomerTypes As GCollectionGCriteria, _
                      ByRef Validities As GCollectionGCriteria, _
                      ByRef PGs As GCollectionGCriteria, _
                      ByRef CCs As GCollectionGCriteria, _
                      ByVal PartiallyProduceds As GCollectionGCriteria, _
                      ByRef DateDeb As GBasic.GBDate, _
                      ByRef DateEnd As GBasic.GBDate, _
                      ByRef calendarcode As GBasic.GBString)

        ' Resets the report engine and writes the page-header formulas: the print time with the
        ' season label, the editing company, the selected companies and the date range or
        ' calendar. It then rebuilds the report filter list, one line per criteria collection.
        GRCI.CR.Reset()
        GRCI.CR.set_FFormulas(0, "FRHNow='" & GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELEdit)) & " " & Now() & " - " & GB.VBtoCR(GB.ActiveSeasonLabel) & "'")
        ' Company name and code are shown as "Name (Code)".
        GRCI.CR.set_FFormulas(1, "FRHEditComp='" + Company.Name.VBtoCR & " (" & Company.Code.VBtoCR & ")'")
        GRCI.CR.set_FFormulas(2, "FRHCompany='" + GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHCompany) & " " & GB.VBtoCR(companys) & "'")

        ' With a calendar only slot 3 is set, showing the calendar caption and code; slot 4 is
        ' left untouched.
        If calendarcode Is Nothing Then
            GRCI.CR.set_FFormulas(3, "FRHBeginDate='" + GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELBeginDate), TABUC) & ": " & DateDeb.DateFormatString() & "'")
            GRCI.CR.set_FFormulas(4, "FRHEndDate='" + GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELEndDate), TABUP) & ": " & DateEnd.DateFormatString() & "'")
        Else
            GRCI.CR.set_FFormulas(3, "FRHBeginDate='" + GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELCalendar), TABUC) & ": " & calendarcode.Value & "'")
        End If
        'Filtres
        GGlobal.ClearReportFilter()
        ' ClearReportFilter runs first so filters from an earlier report do not carry over; each
        ' line is then added in this order, captioned and padded to TABUC.
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHOrderCode), TABUC) & ": ", Orders)
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHCode), TABUC) & ": ", Codes)
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHName), TABUC) & ": ", Names)
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHSurname), TABUC) & ": ", Surnames)
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHType), TABUC) & ": ", Types)
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHStatus), TABUC) & ": ", Status)
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHTicket), TABUC) & ": ", Tickets)
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHUnit), TABUC) & ": ", Units)
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHProductType), TABUC) & ": ", ProductTypes)
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHCustomerType), TABUC) & ": ", CustomerTypes)
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHValidity), TABUC) & ": ", Validities)
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHPG), TABUC) & ": ", PGs)
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHCC), TABUC) & ": ", CCs)
        GGlobal.MakeReportFilter(GB.Tabul(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderHisto, Label.ELHPartialyProduced), TABUC) & ": ", PartiallyProduceds)
    End Sub


End Class
