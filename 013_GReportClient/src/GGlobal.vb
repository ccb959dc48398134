' Turns user filter criteria and reference tables into SQL fragments, temporary tables and keyed
' label collections for report queries. The Make*Limit functions walk a GCollectionGCriteria and
' return text that starts with " AND ", to be appended to a WHERE clause the caller already holds.
' MakeTMPPeriods must run before FindSalePeriod, because it rebuilds the TMP_Periods table that
' FindSalePeriod reads. MakeColLabel and MakeTs fill keyed GBString collections that
' FindStringValue later reads by key. ClearReportFilter and MakeReportFilter manage
' TMP_ReportFilter, and GetCodesInCriterion feeds ValidateValueInFilter for filtering in memory
' instead of in SQL.
Option Strict Off
Option Explicit On
Imports System.Collections.Generic
Imports System.Linq

Imports GBasic
Imports GData
Imports GDeclaration
''' <summary>
''' Module-level state shared by the report client. In this file the TMP_ tables are always written
''' and read through MDB, while reference tables such as Period, Ticket, Unit and Tax are queried
''' through GDataGDGlobal_definst.GD, so the two connections have separate roles.
''' </summary>
Module GGlobal
    Public InitOK As Boolean
    Public MMessage As GMMessage
    Public Config As GConfig
    Public MDB As GMDBDAO
    Friend GRCI As GGReportClient
    Friend MRSaleHisto As GMRSaleHisto
    Friend MROrderList As GMROrderList
    Friend MRPaymentOrderList As GMRPaymentOrderList
    Friend MRPaymentHisto As GMRPaymentHisto
    Friend MRClientFollowup As GMRClientFollowup
    Friend MRMileHisto As GMRMileHisto
    Public Const ADDSTEP As Short = 50
    Public MROrderHisto As GMROrderHisto
    Public MRPaymentOrderHisto As GMRPaymentOrderHisto
    Public MMailingClient As GMMailingClient

    Friend MRClient As GMRClient
    Public DATEFORM As String


    ''' <summary>
    ''' Rebuilds TMP_Periods from the company's Period rows for the given calendar code and, in the
    ''' same pass, builds a date-range clause in reqPeriods over the column named by ColLabel. With
    ''' two periods the result is " AND ((Col &gt;= s1 AND Col &lt;= e1) OR (Col &gt;= s2 AND Col
    ''' &lt;= e2))". If no period matches, reqPeriods is left as the caller passed it, so the caller
    ''' should clear it first. Returns False if the delete, the select or any insert fails.
    ''' </summary>
    Function MakeTMPPeriods(ByRef Company As GBString, ByRef calendarcode As GBString, ByRef ColLabel As String, ByRef reqPeriods As String) As Boolean

        Dim RSu As GMDBResultSet
        Dim SDate As GBDate
        Dim EDate As GBDate
        Dim PLabel As GBString
        Dim c As Boolean
        Dim i As Short
        Dim sql As String

        RSu = Nothing
        SDate = New GBDate
        EDate = New GBDate

        PLabel = New GBString

        c = True
        ' The table is emptied first so FindSalePeriod only sees the periods of this call; if the
        ' delete fails, nothing else runs and False is returned.
        sql = "DELETE FROM TMP_Periods"
        c = MDB.ExecuteQuery(sql)
        If c Then
            sql = "SELECT P.StartDate, P.EndDate, PT.Label as PLabel"
            sql = sql & " FROM Period as P, PeriodType as PT"
            sql = sql & " WHERE P.CompanyCode" & (Company.VBtoSQLEgal())
            sql = sql & " AND P.Calendar_Type=" & 3
            sql = sql & " AND P.Calendar_Code" & (calendarcode.VBtoSQLEgal())
            sql = sql & " AND P.CompanyCode=PT.CompanyCode"
            sql = sql & " AND P.Calendar_Type=PT.Calendar_Type"
            sql = sql & " AND P.Calendar_Code=PT.Calendar_Code"
            sql = sql & " AND P.PeriodType_Code=PT.Code"
            c = GDataGDGlobal_definst.GD.ExecuteQueryWithResultNoNbr(sql, RSu)
            If c Then
                ' The loop also ends as soon as an insert sets c to False. The remaining periods
                ' are then skipped, and the clause is still closed if at least one period was
                ' added.
                While Not (RSu.EOF() Or Not (c))
                    SDate.Value = CDate(RSu.rdoColumns("StartDate").Value)
                    EDate.Value = CDate(RSu.rdoColumns("EndDate").Value)
                    PLabel.Value = Trim(CStr(RSu.rdoColumns("PLabel").Value))

                    ' i starts at 0 by default, so the first period opens the group with " AND ("
                    ' and each later one is joined with " OR ".
                    If (i = 0) Then
                        reqPeriods = " AND ("
                    Else
                        reqPeriods = reqPeriods & " OR "
                    End If

                    ' The clause dates are formatted for GGC.BaseType because the clause is meant
                    ' for the report database, while the inserts below use MDB.BaseType for the
                    ' local temporary table.
                    reqPeriods = reqPeriods & "(" & ColLabel & " >= " & SDate.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType)
                    reqPeriods = reqPeriods & " AND " & ColLabel & " <= " & EDate.DateTimeVBtoSQL(GGCLientGGCGlobal_definst.GGC.BaseType) & ")"

                    sql = "INSERT INTO TMP_Periods(StartDate, EndDate, Label)"
                    sql = sql & " VALUES (" & SDate.DateTimeVBtoSQL(MDB.BaseType)
                    sql = sql & "," & EDate.DateTimeVBtoSQL(MDB.BaseType)
                    sql = sql & "," & PLabel.VBtoSQL
                    sql = sql & ")"
                    c = MDB.ExecuteQuery(sql)
                    RSu.MoveNext()
                    i = i + 1
                End While
                If i > 0 Then
                    reqPeriods = reqPeriods & ")"
                End If
            End If

        End If
        If RSu IsNot Nothing Then
            RSu.Close()
        End If
        MakeTMPPeriods = c
    End Function
    ''' <summary>
    ''' Returns the label of the validity for this code and usage, falls back to the unit label with
    ''' the same code when no validity exists, and returns an empty string when neither is found.
    ''' </summary>
    Function FindBestValidityLabel(ByVal CompanyCode As String, ByVal Code As String, ByVal Usage As Integer) As String
        Dim Label As String
        Dim oValidity As GValidity

        oValidity = GDataProxy.GetValidity(New GBString(CompanyCode), New GBString(Code), Usage)
        If oValidity IsNot Nothing Then
            Label = oValidity.Label.Value
        Else
            Dim oUnit As GUnit = GDataProxy.GetUnit(New GBString(CompanyCode), New GBString(Code))
            If oUnit IsNot Nothing Then
                Label = oUnit.Label.Value
            Else
                Label = ""
            End If
        End If
        FindBestValidityLabel = Label

    End Function


    ''' <summary>
    ''' Builds a filter on the Criteria column. Consecutive equality criteria are ORed inside one
    ''' parenthesised group, and each exclusion criterion closes any open group and is ANDed. For
    ''' example, A(=), B(=), C(&lt;&gt;) gives " AND (lim A OR lim B)  AND lim C". A null or empty
    ''' collection returns "".
    ''' </summary>
    Function MakeLimit(ByVal limits As GCollectionGCriteria, ByVal Criteria As String) As String
        Dim i As Short
        Dim ret As String
        Dim Inpar As Boolean
        ret = ""
        Dim Value As New GBString
        If Not (limits Is Nothing) Then
            If limits.Count > 0 Then
                For i = 1 To limits.Count
                    Value.Value = limits.Item(i).Value.Value
                    ' A value containing a comma is treated as a list and passed unchanged to
                    ' CreateSQLLimitation; only single values go through TranslateLikeCriteria.
                    If (InStr(Value.Value, ",") = 0) Then
                        Value.Value = Value.TranslateLikeCriteria(False)
                    End If

                    If (limits.Item(i).Egality.Value) Then
                        Inpar = True
                        If (i = 1) Then
                            ret = ret & " AND ("
                        Else
                            ret = ret & " OR "
                        End If

                    Else
                        ' Inpar records that a group is open, so the ")" is written exactly once
                        ' before the next AND.
                        If (Inpar) Then
                            Inpar = False
                            ret = ret & ") "
                        End If
                        ret = ret & " AND "
                    End If
                    ret = ret & GBasicGBGlobal_definst.GB.CreateSQLLimitation(limits.Item(i).Egality.Value, Criteria, Value.Value, False)
                Next
            End If
            ' Closes a group that is still open after the last criterion, for example when every
            ' criterion is an equality.
            If Inpar Then
                Inpar = False
                ret = ret & ") "
            End If
        End If
        MakeLimit = ret
    End Function

    ''' <summary>
    ''' Works like MakeLimit, except that each criterion value is first replaced by a fixed code
    ''' list: "V" becomes "0,7" and any other value becomes "4,10".
    ''' </summary>
    Function MakeLimitForOperationType(ByVal limits As GCollectionGCriteria, ByVal Criteria As String) As String
        Dim i As Short
        Dim ret As String
        Dim Inpar As Boolean
        ret = ""
        Dim Value As New GBString
        If Not (limits Is Nothing) Then
            If limits.Count > 0 Then
                For i = 1 To limits.Count
                    Value.Value = limits.Item(i).Value.Value
                    If (Value.Value = "V") Then
                        Value.Value = "0,7"
                    Else
                        Value.Value = "4,10"
                    End If
                    ' Both replacement values contain a comma, so they always reach
                    ' CreateSQLLimitation as lists.
                    If (InStr(Value.Value, ",") = 0) Then
                        Value.Value = Value.TranslateLikeCriteria(False)
                    End If

                    If (limits.Item(i).Egality.Value) Then
                        Inpar = True
                        If (i = 1) Then
                            ret = ret & " AND ("
                        Else
                            ret = ret & " OR "
                        End If
                    Else
                        If (Inpar) Then
                            Inpar = False
                            ret = ret & ") "
                        End If
                        ret = ret & " AND "
                    End If
                    ret = ret & GBasicGBGlobal_definst.GB.CreateSQLLimitation(limits.Item(i).Egality.Value, Criteria, Value.Value, False)
                Next
            End If
            If Inpar Then
                Inpar = False
                ret = ret & ") "
            End If
        End If
        MakeLimitForOperationType = ret
    End Function

    ''' <summary>
    ''' Works like MakeLimit for a column that comes from an outer join. Each exclusion becomes "
    ''' AND (lim OR Criteria IS NULL)", so rows that have no joined value are kept rather than
    ''' dropped by the NOT condition.
    ''' </summary>
    Function MakeLimitForLeftJoin(ByVal limits As GCollectionGCriteria, ByVal Criteria As String) As String
        Dim i As Short
        Dim ret As String
        Dim Inpar As Boolean
        ret = ""
        Dim Value As New GBString
        If Not (limits Is Nothing) Then
            If limits.Count > 0 Then
                For i = 1 To limits.Count
                    Value.Value = limits.Item(i).Value.Value
                    If (InStr(Value.Value, ",") = 0) Then
                        Value.Value = Value.TranslateLikeCriteria(False)
                    End If

                    If (limits.Item(i).Egality.Value) Then
                        Inpar = True
                        If (i = 1) Then
                            ret = ret & " AND ("
                        Else
                            ret = ret & " OR "
                        End If
                        ' Equality criteria get no IS NULL alternative, so rows with a null joined
                        ' column are excluded when any equality criterion is present.
                        ret = ret & GBasicGBGlobal_definst.GB.CreateSQLLimitation(limits.Item(i).Egality.Value, Criteria, Value.Value, False)
                    Else
                        If (Inpar) Then
                            Inpar = False
                            ret = ret & ") "
                        End If
                        ret = ret & " AND ("
                        ret = ret & GBasicGBGlobal_definst.GB.CreateSQLLimitation(limits.Item(i).Egality.Value, Criteria, Value.Value, False)
                        ret = ret & " OR " & Criteria & " IS NULL)"
                    End If
                Next
            End If
            If Inpar Then
                Inpar = False
                ret = ret & ") "
            End If
        End If
        MakeLimitForLeftJoin = ret
    End Function
    ''' <summary>
    ''' Builds a ticket filter from code, usage and pattern values. Patterns with ? or *, and comma
    ''' lists, are matched against the concatenation RTRIM(code) + usage padded to two digits; for
    ''' example code "230" with usage 5 gives "23005". Plain values are split by GTicketCodeUsage
    ''' into a code and a usage. Equality criteria are ORed in one group and exclusions are ANDed
    ''' with NOT, following the same grouping as MakeLimit.
    ''' </summary>
    Function MakeTicketLimit(ByVal Tickets As GCollectionGCriteria, ByVal ticketCode As String, ByVal ticketUsage As String) As String
        Dim i As Short
        Dim ret As String
        Dim Inpar As Boolean
        Dim Usage As String
        Dim Startpar As Boolean
        Dim tValue As New GBString
        Dim Value2 As New GBString


        Startpar = False
        ret = ""
        If Not (Tickets Is Nothing) Then
            If Tickets.Count > 0 Then
                For i = 1 To Tickets.Count
                    tValue.Value = Tickets.Item(i).Value.Value

                    ' Startpar marks a wildcard value. It is recomputed for every criterion and
                    ' decides which column expression is used below.
                    If (InStr(tValue.Value, "?") <> 0) Or (InStr(tValue.Value, "*") <> 0) Then
                        'PRENDRE CE CAS AVANT LES AUTRES POUR QUE CA SOIT PRIORITAIRE SUR LES DEUX BOOLEAN SUIVANT
                        Startpar = True
                    Else
                        Startpar = False
                    End If

                    ' A comma list is left unparsed and unaltered and is handled by the IN / NOT
                    ' IN branches.
                    If (InStr(tValue.Value, ",") = 0) Then
                        If Not (Startpar) Then
                            'ici qd on a '230000'

                            Dim oTicketCodeUsage As New GTicketCodeUsage("", tValue.Value)

                            ' When GTicketCodeUsage returns a code, Value2 takes the usage number
                            ' and tValue the code. Otherwise Value2 becomes empty and tValue holds
                            ' the usage, which is then matched against the code column.
                            If Not String.IsNullOrEmpty(oTicketCodeUsage.Code) Then 'ça veut dire que c'est un article
                                Value2.Value = oTicketCodeUsage.Usage.ToString
                                tValue.Value = oTicketCodeUsage.Code
                            Else 'ça veut dire que c'est une minunit
                                Value2.Value = oTicketCodeUsage.Code
                                tValue.Value = oTicketCodeUsage.Usage.ToString
                            End If
                            oTicketCodeUsage = Nothing
                        End If
                        tValue.Value = tValue.TranslateLikeCriteria(False)

                    End If

                    ' Unlike MakeLimit, an exclusion that comes after a closed group does not
                    ' reopen the group. Later equality criteria append " OR " because i > 1.
                    If (Tickets.Item(i).Egality.Value) Then
                        Inpar = True
                        If (i > 1) Then
                            ret = ret & " OR "
                        Else
                            ret = ret & " AND ( "
                        End If
                        If (InStr(tValue.Value, ",") = 0) Then
                            If (Startpar) Then


                                ' Right('0'+usage,2) left-pads a one-digit usage to two
                                ' characters, so the pattern is compared with the same code+usage
                                ' text a user types; for example usage 7 becomes "07".
                                Usage = " RTRIM(" & ticketCode & _
                                        ")+Right('0'+" & GBasicGBGlobal_definst.GB.SQLConverter.GCStr(GGCLientGGCGlobal_definst.GGC.BaseType, _
                                                                                   "RTRIM(" & ticketUsage & ")") & _
                                        ",2)"
                                ret = ret & GBasicGBGlobal_definst.GB.CreateSQLLimitation(True, Usage, tValue.Value, False)
                            Else
                                ' A numeric usage adds a separate equality on the usage column
                                ' next to the code match. CType to Short throws an
                                ' OverflowException if the number is outside the Short range.
                                If (Not Trim(Value2.Value) = "") And (IsNumeric(Trim(Value2.Value))) Then
                                    ret = ret & " ( " & GBasicGBGlobal_definst.GB.CreateSQLLimitation(True, "RTRIM(" & ticketCode & ")", tValue.Value, False)
                                    ret = ret & " AND " & ticketUsage & "=" & CType(Value2.Value, Short) & " ) "
                                Else
                                    ret = ret & GBasicGBGlobal_definst.GB.CreateSQLLimitation(True, "RTRIM(" & ticketCode & ")", tValue.Value, False)
                                End If
                            End If
                        Else

                            Usage = " RTRIM(" & ticketCode & _
                                    ")+Right('0'+" & GBasicGBGlobal_definst.GB.SQLConverter.GCStr(GGCLientGGCGlobal_definst.GGC.BaseType, _
                                                                               "RTRIM(" & ticketUsage & ")") & _
                                    ",2)"
                            ret = ret & Usage & " IN ( " & GBasicGBGlobal_definst.GB.PrepareEnumCriteria(tValue.Value) & ")"
                        End If

                    Else
                        ' An exclusion closes any open OR group before adding its own AND
                        ' condition.
                        If (Inpar) Then
                            ret = ret & " ) "
                            Inpar = False
                        End If

                        If (InStr(tValue.Value, ",") = 0) Then
                            If (Startpar) Then
                                Usage = " RTRIM(" & ticketCode & _
                                    ")+Right('0'+" & GBasicGBGlobal_definst.GB.SQLConverter.GCStr(GGCLientGGCGlobal_definst.GGC.BaseType, _
                                                                               "RTRIM(" & ticketUsage & ")") & _
                                    ",2)"
                                ret = ret & " AND " & GBasicGBGlobal_definst.GB.CreateSQLLimitation(False, Usage, tValue.Value, False)

                            Else
                                ' For a code with a usage, the whole pair is negated. This
                                ' excludes only that code/usage combination, not every usage of
                                ' the code.
                                If (Not Trim(Value2.Value) = "") And (IsNumeric(Trim(Value2.Value))) Then
                                    ret = ret & " AND ( NOT ( " & GBasicGBGlobal_definst.GB.CreateSQLLimitation(True, "RTRIM(" & ticketCode & ")", tValue.Value, False)
                                    ret = ret & " AND " & ticketUsage & "=" & CType(Value2.Value, Short) & " ) ) "
                                Else
                                    ret = ret & " AND " & GBasicGBGlobal_definst.GB.CreateSQLLimitation(False, "RTRIM(" & ticketCode & ")", tValue.Value, False)
                                End If

                            End If
                        Else
                            ' Here the AND is part of the expression, because the NOT IN text is
                            ' appended directly after it.
                            Usage = " AND RTRIM(" & ticketCode & _
                                    ")+Right('0'+" & GBasicGBGlobal_definst.GB.SQLConverter.GCStr(GGCLientGGCGlobal_definst.GGC.BaseType, _
                                                                               "RTRIM(" & ticketUsage & ")") & _
                                    ",2)"
                            ret = ret & Usage & " NOT IN ( " & GBasicGBGlobal_definst.GB.PrepareEnumCriteria(tValue.Value) & ")"
                        End If
                    End If
                Next
            End If
            ' Closes the OR group when the last criterion processed was an equality.
            If Inpar Then
                ret = ret & " ) "
            End If
        End If
        MakeTicketLimit = ret
    End Function
    ''' <summary>
    ''' Builds a filter like MakeLimit, but an equality criterion whose trimmed value is "NULL" in
    ''' any case becomes "Criteria IS NULL" instead of a comparison. Exclusion criteria have no such
    ''' special case.
    ''' </summary>
    Function MakeCCLimit(ByVal CCs As GCollectionGCriteria, ByVal Criteria As String) As String
        Dim i As Short
        Dim ret As String
        Dim Inpar As Boolean
        ret = ""
        Dim Value As New GBString
        If Not (CCs Is Nothing) Then
            If CCs.Count > 0 Then
                For i = 1 To CCs.Count
                    Value.Value = CCs.Item(i).Value.Value
                    If (InStr(Value.Value, ",") = 0) Then
                        Value.Value = Value.TranslateLikeCriteria(False)

                    End If

                    If (CCs.Item(i).Egality.Value) Then
                        Inpar = True
                        If (i > 1) Then
                            ret = ret & " OR "
                        Else
                            ret = ret & " AND ( "
                        End If

                        ' The original criterion value is tested here, not Value, because
                        ' TranslateLikeCriteria may already have rewritten Value.
                        If Trim(UCase(CCs.Item(i).Value.Value)) = "NULL" Then
                            ret = ret & Criteria & " IS NULL "
                        Else
                            ret = ret & GBasicGBGlobal_definst.GB.CreateSQLLimitation(True, Criteria, Value.Value, False)
                        End If
                    Else
                        If (Inpar) Then
                            Inpar = False
                            ret = ret & " )"
                        End If
                        ret = ret & " AND "
                        ret = ret & GBasicGBGlobal_definst.GB.CreateSQLLimitation(False, Criteria, Value.Value, False)
                    End If
                Next
            End If
            If Inpar Then
                ret = ret & " ) "
            End If
        End If
        MakeCCLimit = ret
    End Function
    ''' <summary>
    ''' Loads the Label of each Ticket row of the company that passes the ticket criteria into
    ''' Tickets, keyed by CompanyCode + Code + MinUnit, each part trimmed. Returns False and adds
    ''' nothing if the query fails.
    ''' </summary>
    Function MakeTs(ByVal Company As GBString, ByRef TicketCriteria As GCollectionGCriteria, ByRef Tickets As GBasic.GCollectionGBString) As Boolean

        Dim R As GMDBResultSet
        Dim ret As Boolean
        Dim sql As String
        R = Nothing
        ret = True
        sql = "SELECT CompanyCode,Code,MinUnit,Label FROM Ticket"
        sql = sql & " WHERE CompanyCode" & Company.VBtoSQLEgal
        ' MakeTsTicketLabel returns "" when no equality criterion exists, so in that case every
        ' ticket of the company is loaded.
        sql = sql & MakeTsTicketLabel(TicketCriteria)
        ret = GDataGDGlobal_definst.GD.ExecuteQueryWithResultNoNbr(sql, R)
        If Not (ret) Then
            MakeTs = ret
            Exit Function
        End If
        While Not (R.EOF())

            ' A new GBString is created for each row so that every collection entry keeps its own
            ' label object.
            Dim TValue As New GBString
            TValue.SQLToVB(R.rdoColumns("Label").Value)
            Tickets.Add(TValue, _
            Trim(CStr(R.rdoColumns("CompanyCode").Value)) & _
            Trim(CStr(R.rdoColumns("Code").Value)) & _
            Trim(CStr(R.rdoColumns("MinUnit").Value)), Nothing, Nothing)
            R.MoveNext()
        End While
        If R IsNot Nothing Then
            R.Close()
        End If
        MakeTs = ret
    End Function
    ''' <summary>
    ''' Builds a filter on Ticket.Code from equality criteria only; exclusion criteria are ignored.
    ''' Wildcard values are cut to a product-code prefix, and plain values are reduced to their code
    ''' (or usage) with GTicketCodeUsage. The text is returned only if at least one equality
    ''' criterion was seen, so an empty " AND ( ) " is never returned.
    ''' </summary>
    Private Function MakeTsTicketLabel(ByVal Tickets As GCollectionGCriteria) As String

        Dim i As Short, ll As Short, p As Short
        Dim ret As String
        Dim TValue As New GBString
        Dim Inpar As Boolean
        ret = ""
        MakeTsTicketLabel = ""
        If Not (Tickets Is Nothing) Then
            If Tickets.Count > 0 Then
                ret = ret & " AND ("
                For i = 1 To Tickets.Count
                    If (Tickets.Item(i).Egality.Value) Then
                        ' Inpar is set after the first equality criterion has been written, so "
                        ' OR " is placed only between terms.
                        If (Inpar) Then
                            ret = ret & " OR "
                        End If
                        TValue.Value = Tickets.Item(i).Value.Value
                        p = InStr(TValue.Value, "*")

                        Dim maybeJoker As Boolean
                        If (InStr(TValue.Value, "?") <> 0) Or (p <> 0) Then
                            maybeJoker = True
                        Else
                            maybeJoker = False
                        End If
                        If Not (InStr(TValue.Value, ",") = 0) Then
                            ret = ret & " Code IN ( " & GBasicGBGlobal_definst.GB.PrepareTicketEnumCriteria(TValue.Value) & ")"
                        Else
                            If (maybeJoker) Then
                                ' For short product codes a wildcard value is cut to its first 3
                                ' characters. If a * appears early in a value shorter than 5
                                ' characters, the value is first cut just after the *. For example
                                ' "1*34" becomes "1*" instead of "1*3", which would require a 3.
                                If Not (GDataGDGlobal_definst.GD.IsLongProductCode) Then
                                    ll = Len(TValue.Value)
                                    If (p > 0) And (ll < 5) And (p < 4) Then
                                        TValue.Value = Left(TValue.Value, p)
                                    End If
                                    TValue.Value = Mid(TValue.Value, 1, 3)
                                Else
                                    ' Same prefix rule for long product codes, with a prefix
                                    ' length of 5 and an early-* limit of 6 characters.
                                    ll = Len(TValue.Value)
                                    If (p > 0) And (ll < 7) And (p < 6) Then
                                        TValue.Value = Left(TValue.Value, p)
                                    End If
                                    TValue.Value = Mid(TValue.Value, 1, 5)
                                End If
                            Else
                                Dim oTicketCodeUsage As New GTicketCodeUsage("", TValue.Value)

                                If Not String.IsNullOrEmpty(oTicketCodeUsage.Code) Then 'ça veut dire que c'est un article
                                    TValue.Value = oTicketCodeUsage.Code
                                Else 'ça veut dire que c'est une minunit
                                    TValue.Value = oTicketCodeUsage.Usage.ToString
                                End If
                                oTicketCodeUsage = Nothing
                            End If
                            ' The value is translated after the prefix cut, so a trimmed pattern
                            ' still becomes a LIKE pattern for CreateSQLLimitation.
                            TValue.Value = TValue.TranslateLikeCriteria(False)
                            ret = ret & GBasicGBGlobal_definst.GB.CreateSQLLimitation(True, " Code ", TValue.Value, False)
                        End If
                        Inpar = True
                    End If
                Next
                ret = ret & " ) "
            End If
        End If

        If (Inpar) Then
            MakeTsTicketLabel = ret
        End If
    End Function
    ''' <summary>
    ''' Fills Col with the label of each group value for the chosen grouping, keyed by CompanyCode
    ''' followed by the grouping codes. For example, product/customer uses
    ''' CompanyCode+PT.Code+CT.Code and ticket adds the unit code. Groupings without a case return
    ''' True and leave Col unchanged. Returns False and adds nothing if the query fails.
    ''' </summary>
    Public Function MakeColLabel(ByVal Col As GBasic.GCollectionGBString, ByVal Company As GBString, ByVal grp As EJounalGrpCriteria) As Boolean

        Dim R As GMDBResultSet
        Dim ret As Boolean
        Dim sql As String
        Dim TValue As GBString
        R = Nothing
        TValue = Nothing
        ret = True
        Select Case grp
            Case EJounalGrpCriteria.EJGCTime
                sql = "SELECT CompanyCode,Code,Label FROM Unit"
                sql = sql & " WHERE CompanyCode" & Company.VBtoSQLEgal
            Case EJounalGrpCriteria.EJGCProduct
                sql = "SELECT CompanyCode,Code,Label FROM ProductType"
                sql = sql & " WHERE CompanyCode" & Company.VBtoSQLEgal
            Case EJounalGrpCriteria.EJGCCustomer
                sql = "SELECT CompanyCode,Code,Label FROM CustomerType"
                sql = sql & " WHERE CompanyCode" & Company.VBtoSQLEgal
            Case EJounalGrpCriteria.EJGCProductCustomer
                ' The product/customer and ticket cases join their tables only on CompanyCode, so
                ' they produce every combination of types, which is one label per possible group.
                sql = "SELECT PT.CompanyCode,PT.Code as PTC,CT.Code as CTC,PT.Label+ ' '+ CT.Label as Label"
                sql = sql & " FROM ProductType PT,CustomerType CT"
                sql = sql & " WHERE PT.CompanyCode" & Company.VBtoSQLEgal
                sql = sql & " AND PT.CompanyCode=CT.CompanyCode "
            Case EJounalGrpCriteria.EJGCPriceGroup
                sql = "SELECT CompanyCode,Code,Label FROM PriceGroup"
                sql = sql & " WHERE CompanyCode" & Company.VBtoSQLEgal
            Case EJounalGrpCriteria.EJGCContractCustomer
                sql = "SELECT CompanyCode,Code,Name AS Label FROM ContractCustomer "
                sql = sql & " WHERE CompanyCode" & Company.VBtoSQLEgal
            Case EJounalGrpCriteria.EJGCTicket
                sql = "SELECT PT.CompanyCode, PT.Code as PTC"
                sql = sql & ", CT.Code as CTC, U.Code as UC"
                sql = sql & ", PT.Label + ' ' + CT.Label + ' ' + U.Label as Label"
                sql = sql & " FROM ProductType PT, CustomerType CT, Unit as U"
                sql = sql & " WHERE PT.CompanyCode" & Company.VBtoSQLEgal
                sql = sql & " AND PT.CompanyCode=CT.CompanyCode"
                sql = sql & " AND PT.CompanyCode=U.CompanyCode"
            Case EJounalGrpCriteria.EJGCVATRate
                ' Rates are keyed by their numeric value. Several taxes may share a rate, so
                ' duplicate keys are skipped below and the first label read for a rate is kept.
                sql = "SELECT DISTINCT TaxPeriod.Rate as R, TaxPeriod.Tax_Code + ' ' + Tax.Label as Label"
                sql = sql & " ,TaxPeriod.CompanyCode"
                sql = sql & " FROM TaxPeriod,Tax"
                sql = sql & " WHERE TaxPeriod.CompanyCode " & Company.VBtoSQLEgal
                sql = sql & " AND TaxPeriod.CompanyCode=Tax.CompanyCode"
                sql = sql & " AND TaxPeriod.Tax_Code = Tax.Code"
            Case Else
                MakeColLabel = True
                Exit Function
        End Select
        ret = GDataGDGlobal_definst.GD.ExecuteQueryWithResultNoNbr(sql, R)
        If ret Then
            While Not R.EOF
                TValue = New GBString
                TValue.SQLToVB(R.rdoColumns("Label").Value)

                Select Case grp
                    Case EJounalGrpCriteria.EJGCProductCustomer
                        Col.Add(TValue,
                                Trim(CStr(R.rdoColumns("CompanyCode").Value)) & Trim(CStr(R.rdoColumns("PTC").Value)) & Trim(CStr(R.rdoColumns("CTC").Value)), Nothing, Nothing)
                    Case EJounalGrpCriteria.EJGCTicket
                        Col.Add(TValue, Trim(CStr(R.rdoColumns("CompanyCode").Value)) & Trim(CStr(R.rdoColumns("PTC").Value)) & Trim(CStr(R.rdoColumns("CTC").Value)) & Trim(CStr(R.rdoColumns("UC").Value)), Nothing, Nothing)
                    Case EJounalGrpCriteria.EJGCVATRate
                        ' Str returns a leading space for positive numbers, which Trim removes.
                        ' Any caller building the same key must format the rate the same way.
                        Dim rKey As String = Trim(CStr(R.rdoColumns("CompanyCode").Value)) & Trim(Str(R.rdoColumns("R").Value))
                        If Not Col.ExistItem(rKey) Then
                            Col.Add(TValue, rKey, Nothing, Nothing)
                        End If
                    Case Else
                        Col.Add(TValue, _
                        Trim(CStr(R.rdoColumns("CompanyCode").Value)) & _
                         Trim(CStr(R.rdoColumns("Code").Value)), Nothing, Nothing)
                End Select
                R.MoveNext()
            End While
        End If

        If (grp = EJounalGrpCriteria.EJGCOrder) Then
            Col.Add(TValue, Company.Value, Nothing, Nothing)
        End If
        If R IsNot Nothing Then
            R.Close()
        End If

        MakeColLabel = ret
    End Function

    ''' <summary>
    ''' Finds the TMP_Periods row whose StartDate..EndDate range contains AccountingDate and copies
    ''' its dates and label into a new GPeriod. The label is stored in PeriodType_Code.
    ''' MakeTMPPeriods must have filled the table first. If no row matches, False is returned and
    ''' period is left as passed.
    ''' </summary>
    Function FindSalePeriod(ByVal AccountingDate As GBDate, ByRef period As GPeriod) As Boolean
        Dim rst As DAO.Recordset
        Dim sql As String
        Dim ret As Boolean
        Dim nbrec As Integer
        rst = Nothing
        sql = "SELECT StartDate, EndDate, Label"
        sql = sql & " FROM TMP_Periods"
        sql = sql & " WHERE StartDate<=" & AccountingDate.DateTimeVBtoSQL(MDB.BaseType)
        sql = sql & " AND EndDate>=" & AccountingDate.DateTimeVBtoSQL(MDB.BaseType)
        ret = MDB.ExecuteQueryWithResult(sql, rst, nbrec)
        ' A successful query with zero rows counts as not found. If periods overlap, only the
        ' first returned row is used.
        ret = ret And (nbrec > 0)
        If ret Then
            period = New GPeriod
            period.StartDate.Value = CDate(rst.Fields("StartDate").Value)
            period.EndDate.Value = CDate(rst.Fields("EndDate").Value)
            period.PeriodType_Code.Value = Trim(CStr(rst.Fields("Label").Value))
        End If
        If rst IsNot Nothing Then
            rst.Close()
        End If
        FindSalePeriod = ret
    End Function

    ''' <summary>
    ''' Builds a filter on the status column. The value "C" maps to 0 and any other value maps to 4;
    ''' equalities are ORed in a group and exclusions are ANDed with "&lt;&gt;". Because the opening
    ''' test uses Inpar, an equality that follows an exclusion starts a new " AND ( " group. For
    ''' example C(=), X(&lt;&gt;), C(=) gives " AND ( Criteria= 0)  AND Criteria&lt;&gt; 4 AND (
    ''' Criteria= 0) ".
    ''' </summary>
    Function MakeStatusLimit(ByRef Status As GCollectionGCriteria, ByRef Criteria As String) As String
        Dim i As Short
        Dim ret As String
        Dim Inpar As Boolean
        Dim st As Short
        ret = ""
        If Not (Status Is Nothing) Then
            If Status.Count > 0 Then
                For i = 1 To Status.Count
                    If (Trim(Status.Item(i).Value.Value) = "C") Then
                        st = 0
                    Else
                        st = 4
                    End If
                    If (Status.Item(i).Egality.Value) Then
                        If (Not Inpar) Then
                            ret = ret & " AND ( "
                        Else
                            ret = ret & " OR "
                        End If
                        Inpar = True

                        ret = ret & Criteria & "= " & st
                    Else
                        If (Inpar) Then
                            Inpar = False
                            ret = ret & ") "
                        End If
                        ret = ret & " AND " & Criteria & "<> " & st
                    End If
                Next
            End If
            If (Inpar) Then
                Inpar = False
                ret = ret & ") "
            End If
        End If
        MakeStatusLimit = ret
    End Function

    ''' <summary>
    ''' Returns the string stored under key, or "" when FindItem returns Nothing, for example when a
    ''' label collection has no entry for a code.
    ''' </summary>
    Function FindStringValue(ByVal coll As GBasic.GCollectionGBString, ByVal key As String) As String
        Dim tValue As GBString
        tValue = coll.FindItem(key)
        If tValue Is Nothing Then
            FindStringValue = ""
        Else
            FindStringValue = tValue.Value
        End If
    End Function
    ''' <summary>
    ''' Converts a database field to a trimmed string, turning a database null into "".
    ''' </summary>
    Public Function TrimObj(ByVal obj As Object) As String
        If GGBasic.IsDBValueNull(obj) Then
            TrimObj = ""
        Else
            TrimObj = Trim(CStr(obj))
        End If
    End Function
    ''' <summary>
    ''' Empties TMP_ReportFilter. Call it before a run of MakeReportFilter calls, because those only
    ''' append rows.
    ''' </summary>
    Function ClearReportFilter() As Boolean
        Dim sql As String
        Dim ret As Boolean
        sql = "DELETE FROM TMP_ReportFilter"
        ret = MDB.ExecuteQuery(sql)
        ClearReportFilter = ret
    End Function
    ''' <summary>
    ''' Writes one TMP_ReportFilter row per criterion, with filterLabel as the name and "Name
    ''' (value)" as the value. Exclusions read "Name ([-] value)". The value is cut to 200
    ''' characters, and the loop stops at the first failed insert, returning False.
    ''' </summary>
    Function MakeReportFilter(ByVal filterLabel As String, ByVal criterion As GCollectionGCriteria) As Boolean
        Dim ret As Boolean
        Dim curcrit As GCriteria
        Dim flab As GBString
        Dim flv As GBString
        Dim sql As String
        Dim egal As String
        ret = True
        If Not (criterion Is Nothing) Then
            If criterion.Count > 0 Then
                For Each curcrit In criterion
                    flab = New GBString(filterLabel)
                    egal = CStr(IIf(curcrit.Egality.Value, "", "[-] "))
                    flv = New GBString(curcrit.Name.Value & " (" & egal & curcrit.Value.Value & ")")
                    flv.Value = Left(flv.Value, 200)
                    sql = "INSERT INTO TMP_ReportFilter(FName, FValue)"
                    sql = sql & " VALUES (" & flab.VBtoSQL
                    sql = sql & "," & flv.VBtoSQL
                    sql = sql & ")"
                    ret = MDB.ExecuteQuery(sql)
                    If Not (ret) Then
                        Exit For
                    End If
                Next
            End If
        End If
        MakeReportFilter = ret
    End Function


    'returns codes list from one criteria
    Private Function GetCodesInCriteria(ByVal criteria As GCriteria) As List(Of String)
        ' Splits a criterion value on commas into trimmed, upper-cased codes without duplicates.
        ' For example "a, B,a" gives ["A", "B"]. Returns Nothing for a null criterion or an empty
        ' value.
        Dim result As List(Of String) = Nothing
        Dim Codes() As String
        Dim tmpValue As String
        Dim i As Integer

        If criteria IsNot Nothing AndAlso Not String.IsNullOrEmpty(criteria.Value.Value) Then
            Codes = criteria.Value.Value.Split(",")

            If Codes IsNot Nothing AndAlso Codes.Length > 0 Then
                result = New List(Of String)
                For i = 0 To Codes.Length - 1
                    tmpValue = Trim(Codes(i)).ToUpper
                    If Not result.Contains(tmpValue) Then
                        result.Add(tmpValue)
                    End If
                Next
            End If
        End If

        Return result
    End Function

    ''' <summary>
    ''' Sorts the codes of all criteria into an equal list and a not-equal list, without duplicates
    ''' within each list. Both ByRef lists are always replaced with new ones, even when criterion is
    ''' Nothing or empty.
    ''' </summary>
    Sub GetCodesInCriterion(ByVal criterion As GCollectionGCriteria,
                            ByRef criteriaCodesEqual As List(Of String),
                            ByRef criteriaCodesNotEqual As List(Of String))

        criteriaCodesEqual = New List(Of String)
        criteriaCodesNotEqual = New List(Of String)

        Dim curcrit As GCriteria
        Dim codesInCriteria As List(Of String)
        Dim code As String

        If criterion IsNot Nothing AndAlso criterion.Count > 0 Then
            For Each curcrit In criterion
                codesInCriteria = GetCodesInCriteria(curcrit)
                If codesInCriteria IsNot Nothing AndAlso codesInCriteria.Count > 0 Then
                    For Each code In codesInCriteria
                        ' A code can appear in both lists if it is included by one criterion and
                        ' excluded by another. ValidateValueInFilter then rejects it.
                        If curcrit.Egality.Value Then
                            'equal
                            If Not criteriaCodesEqual.Contains(code) Then
                                criteriaCodesEqual.Add(code)
                            End If
                        Else
                            'not equal
                            If Not criteriaCodesNotEqual.Contains(code) Then
                                criteriaCodesNotEqual.Add(code)
                            End If
                        End If
                    Next

                End If
            Next
        End If


    End Sub


    ''' <summary>
    ''' Accepts value only if it is in a non-empty equal list and not in the not-equal list. Empty
    ''' or Nothing lists impose no condition. The codes were stored trimmed and upper-cased, and
    ''' Contains is case-sensitive, so value must be in the same form; for example "ab" never
    ''' matches a stored "AB".
    ''' </summary>
    Function ValidateValueInFilter(ByVal value As String,
                            ByVal criteriaCodesEqual As List(Of String),
                            ByVal criteriaCodesNotEqual As List(Of String)) As Boolean
        If criteriaCodesEqual IsNot Nothing AndAlso criteriaCodesEqual.Count > 0 Then
            If Not criteriaCodesEqual.Contains(value) Then
                Return False
            End If
        End If

        If criteriaCodesNotEqual IsNot Nothing AndAlso criteriaCodesNotEqual.Count > 0 Then
            If criteriaCodesNotEqual.Contains(value) Then
                Return False
            End If
        End If

        Return True
    End Function

End Module
