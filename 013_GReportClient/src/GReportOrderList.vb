' Builds the data for two order reports and then launches them. Make fills the GROrderList work
' table from a query the caller supplies, writing one record per row and resolving client names
' and cash-desk labels along the way. MakeDetail fills GROrderList with one order's header and
' GRSOOrderList with that order's ticket lines, and totals the amounts and tax into three instance
' fields. Edit sets up the shared report object GRCI.CR with message-based headings, the currency
' format and, for the detail report, those totals, and then starts it. For the detail report, call
' MakeDetail on the same instance before Edit, because only MakeDetail sets the totals.
Option Strict Off
Option Explicit On

Public Class GReportOrderList

    ''' <summary>
    ''' These numeric values are message numbers in the order-list domain passed to
    ''' MMessage.FindMessage. ERLEdit (0) and ERLTitle (1) also act as Edit's report selector, so
    ''' reordering the members changes both the headings and the selection.
    ''' </summary>
    Private Enum EOrderList
        ERLEdit
        ERLTitle
        ERLFRHDate
        ERLFRHCode
        ERLFRHAmount
        ERLFRHClient
        ERLFRHNameSurname
        ERLFRHSaleDate
        ERLFRHCDM
        ERLFRHExternalRef
    End Enum

    ''' <summary>
    ''' Message numbers in the order-detail domain. Each value comes from the member's position, so
    ''' inserting a member shifts every heading that follows it.
    ''' </summary>
    Private Enum EOrderDetail
        ERDEdit
        ERDTitle
        ERDFRHOrderCode
        ERDFRHOrderDate
        ERDFRHClient
        ERDFRHRecord
        ERDFRHEdit
        ERDFRHCancel
        ERDFRHReason
        ERDFRHStatus
        ERDFRHSource
        ERDFRHRef
        ERDFRHComment
        ERDFRHSale
        ERDFRHCDM
        ERDFRHSendToHome
        ERDFRHAddress
        ERDFYes
        ERDFNo
        ERDFRHStartDate
        ERDFRHQuantity
        ERDFRHTicket
        ERDFRHLabel
        ERDFRHPriceGroup
        ERDFRHTicketPrice
        ERDFRHTaxRate
        ERDFRHAmount
        ERDFRHTHValue
        ERDFRHVATValue
        ERDFRHTTCValue
    End Enum

    ''' <summary>
    ''' Passed to GB.Tabul together with the client heading, so the name-surname heading follows it
    ''' in the same list-report formula.
    ''' </summary>
    Private Const NBSPACE As Short = 13

    ''' <summary>
    ''' Formatted totals set by AddNewSOOrderList and read by Edit for the detail report's
    ''' grand-total formulas. They keep the last computed values until the next MakeDetail call.
    ''' </summary>
    Private THValue As New GBasic.GBString
    Private VATValue As New GBasic.GBString
    Private TTCValue As New GBasic.GBString

    ''' <summary>
    ''' Maps cash-desk code to label. It is filled on the first Make call for the current company
    ''' and reused unchanged by later Make calls on this instance.
    ''' </summary>
    Private cdkLabels As Dictionary(Of String, String) = Nothing

    ''' <summary>
    ''' The query in req must return OCode, OrderDate, CCode, ExpectedSaleDate, SCDM, EditionDate,
    ''' InternalRef, ExternalRef, SendToHome and TotalAmount, plus Label unless InfoListISEmpty is
    ''' True. Returns False when the work table cannot be cleared, the query fails or an insert
    ''' fails; once an insert fails, no later rows are written.
    ''' </summary>
    Public Function Make(ByRef req As String, ByRef InfoListISEmpty As Boolean) As Boolean
        Dim MyClient As GGCLient.GClient
        ' A single record object is reused for every row, so each field is overwritten before
        ' every AddNew.
        Dim MyOrderList As New GROrderList
        Dim ReadOrderList As GBasic.GMDBResultSet = Nothing
        Dim Status As Boolean
        Dim OK As Boolean
        MyClient = New GGCLient.GClient
        Status = True

        'delete  workfile
        Status = MROrderList.DeleteAllGROrderList(True)
        If Status = False Then
            Make = False
            Exit Function
        End If

        ' The work table is cleared first so the report shows only rows produced by this query.
        Status = GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResultNoNbr(req, ReadOrderList)
        If Status = False Then
            Make = False
            Exit Function
        End If
        ' The cache is filled only once. Dictionary.Add throws if FindNextCashDesk returns the
        ' same code twice.
        If cdkLabels Is Nothing Then
            Dim MyCashDesk As New GData.GCashDesk

            cdkLabels = New Dictionary(Of String, String)
            OK = GDataGDGlobal_definst.GD.FindFirstCashDesk(GGCLientGGCGlobal_definst.GGC.CompanyCode, MyCashDesk)
            Do Until OK = False
                cdkLabels.Add(MyCashDesk.Code.Value, MyCashDesk.Label.Value)
                OK = GDataGDGlobal_definst.GD.FindNextCashDesk(MyCashDesk)
            Loop

        End If

        If Status AndAlso (ReadOrderList.EOF = False Or ReadOrderList Is Nothing = False) Then

            ' The loop stops at end of data or after an AddNew fails. MoveNext runs only on
            ' success, so a failure leaves Status False and ends the loop on that row.
            Do Until ReadOrderList.EOF Or Status = False
                MyOrderList.CompanyCode.SQLToVB(GGCLientGGCGlobal_definst.GGC.CompanyCode)
                MyOrderList.OrderCode.SQLToVB(ReadOrderList.rdoColumns("OCode").Value)
                MyOrderList.OrderDate.Value = ReadOrderList.rdoColumns("OrderDate").Value

                ' When InfoListISEmpty is True, the Label column is never read, so the query may
                ' leave it out.
                If InfoListISEmpty = False Then
                    If IsDBNull(ReadOrderList.rdoColumns("Label").Value) = True Then
                        MyOrderList.StatusLabel.Value = ""
                    Else
                        MyOrderList.StatusLabel.SQLToVB(ReadOrderList.rdoColumns("Label").Value)
                    End If
                Else
                    MyOrderList.StatusLabel.Value = ""
                End If

                MyOrderList.ClientCode.SQLToVB(ReadOrderList.rdoColumns("CCode").Value)
                ' FindClient's result overwrites Status, but AddNew sets Status again before the
                ' loop test, so an unknown client only empties the name.
                Status = GGCLientGGCGlobal_definst.GGC.FindClient(GGCLientGGCGlobal_definst.GGC.CompanyCode, MyOrderList.ClientCode, MyClient)
                If Status = True Then
                    MyOrderList.ClientName.SQLToVB(MyClient.Name.Value & " " & MyClient.SurName.Value)
                Else
                    MyOrderList.ClientName.Value = ""
                End If
                ' A null expected sale date is stored as a null date, not as a default date.
                If IsDBNull(ReadOrderList.rdoColumns("ExpectedSaleDate").Value) = True Then
                    MyOrderList.SaleDate.SetDateTimeNull()
                Else
                    MyOrderList.SaleDate.Value = ReadOrderList.rdoColumns("ExpectedSaleDate").Value
                End If

                If IsDBNull(ReadOrderList.rdoColumns("SCDM").Value) = True Then
                    MyOrderList.CashdeskModelCode.Value = ""
                Else
                    MyOrderList.CashdeskModelCode.SQLToVB(ReadOrderList.rdoColumns("SCDM").Value)
                End If
                If IsDBNull(ReadOrderList.rdoColumns("EditionDate").Value) = True Then
                    MyOrderList.EditionDate.SetDateTimeNull()
                Else
                    MyOrderList.EditionDate.Value = ReadOrderList.rdoColumns("EditionDate").Value
                End If

                MyOrderList.CashdeskLabel.Value = ""
                ' A cash-desk code is derived only when the order has both an edition date and an
                ' internal reference; otherwise the code and label stay empty.
                If MyOrderList.EditionDate.DateIsNull OrElse IsDBNull(ReadOrderList.rdoColumns("InternalRef").Value) Then
                    MyOrderList.CashdeskCode.Value = ""
                Else
                    MyOrderList.CashdeskCode.SQLToVB(ReadOrderList.rdoColumns("InternalRef").Value)
                    ' Takes two characters starting 16 from the end of the reference. For a
                    ' 20-character reference this is Substring(4, 2), the fifth and sixth
                    ' characters, so the reference must be at least 16 characters long.
                    Dim Key As String = MyOrderList.CashdeskCode.Value.Substring(MyOrderList.CashdeskCode.Value.Length - 16, 2)
                    MyOrderList.CashdeskCode.Value = Key
                    ' A code missing from the cache keeps the empty label set above instead of
                    ' failing the row.
                    If cdkLabels.ContainsKey(Key) Then
                        MyOrderList.CashdeskLabel.Value = cdkLabels.Item(Key)
                    End If
                End If

                If IsDBNull(ReadOrderList.rdoColumns("ExternalRef").Value) Then
                    MyOrderList.ExternalRef.Value = ""
                Else
                    MyOrderList.ExternalRef.SQLToVB(ReadOrderList.rdoColumns("ExternalRef").Value)
                End If

                ' SendToHome is copied without a null check, so the query must always return a
                ' value for it.
                MyOrderList.SendToHome.Value = ReadOrderList.rdoColumns("SendToHome").Value

                MyOrderList.Amount.SQLToVB(ReadOrderList.rdoColumns("TotalAmount").Value)

                Status = MyOrderList.AddNew(True)
                If Status = True Then _
                    ReadOrderList.MoveNext()
            Loop
        End If
        ' The result set is closed on every path that reaches this point, including after a failed
        ' insert.
        If ReadOrderList Is Nothing = False Then _
            ReadOrderList.Close()
        Make = Status

    End Function

    ''' <summary>
    ''' WorkTable names the header table. Ticket lines come from the same name prefixed with "SO",
    ''' which identifies the order by Order_Code instead of Code. Both queries are limited to the
    ''' current company and OrderCode through the comparisons built by VBtoSQLEgal.
    ''' </summary>
    Public Function MakeDetail(ByRef WorkTable As String, ByRef OrderCode As GBasic.GBString) As Boolean
        Dim ReadOrderTicket As GBasic.GMDBResultSet = Nothing
        Dim ReadOrderTicketSold As GBasic.GMDBResultSet = Nothing
        Dim Status As Boolean
        Dim Status1 As Boolean
        Status = True
        Status1 = True
        'delete  workfile
        Status = MROrderList.DeleteAllGROrderList(True)
        If Status = False Then
            MakeDetail = False
            Exit Function
        End If

        Dim SQLQuery As String
        SQLQuery = "SELECT * FROM " & WorkTable
        SQLQuery = SQLQuery & " WHERE CompanyCode" & GGCLientGGCGlobal_definst.GGC.CompanyCode.VBtoSQLEgal
        SQLQuery = SQLQuery & " AND" & " Code" & OrderCode.VBtoSQLEgal

        Status = GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResultNoNbr(SQLQuery, ReadOrderTicket)

        SQLQuery = "SELECT * FROM SO" & WorkTable
        SQLQuery = SQLQuery & " WHERE CompanyCode" & GGCLientGGCGlobal_definst.GGC.CompanyCode.VBtoSQLEgal
        SQLQuery = SQLQuery & " AND" & " Order_Code" & OrderCode.VBtoSQLEgal
        Status1 = GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResultNoNbr(SQLQuery, ReadOrderTicketSold)
        ' The method exits here only when both queries fail. If just one fails, it continues and
        ' the checks below decide the result.
        If Status = False And Status1 = False Then
            MakeDetail = Status
            Exit Function
        End If

        ' Header rows are written only when the header query succeeded. If it failed, Status stays
        ' False and the ticket lines below are skipped as well.
        If Status Then _
            Status = AddNewOrderList(ReadOrderTicket)

        ' Ticket lines are added only when the header query and its inserts succeeded and the
        ' ticket query ran. When they are skipped, THValue, VATValue and TTCValue keep their
        ' earlier values.
        If Status And Status1 Then _
            Status = AddNewSOOrderList(ReadOrderTicketSold)

        If ReadOrderTicketSold Is Nothing = False Then _
            ReadOrderTicketSold.Close()

        If ReadOrderTicket Is Nothing = False Then _
            ReadOrderTicket.Close()

        MakeDetail = Status

    End Function
    ''' <summary>
    ''' Copies header rows into GROrderList. List codes for status, source, country and cancel
    ''' reason are turned into labels through FindInfoListItem with the company's configured lists,
    ''' and the cash-desk model code through FindCashDeskModel. A failed lookup leaves that label
    ''' unset, and only AddNew's result decides whether the loop goes on.
    ''' </summary>
    Private Function AddNewOrderList(ByRef MyResult As GBasic.GMDBResultSet) As Boolean
        Dim MyOrderList As New GROrderList
        Dim InfoListItem As New GData.GInfoListItem
        Dim CDM As New GData.GCashDeskModel
        Dim MyClient As New GGCLient.GClient
        Dim LookupCode As New GBasic.GBString
        Dim Status As Boolean

        Status = True
        If MyResult.EOF = False Then
            Do Until MyResult.EOF Or Status = False
                MyOrderList.CompanyCode.SQLToVB(MyResult.rdoColumns("CompanyCode").Value)
                MyOrderList.OrderCode.SQLToVB(MyResult.rdoColumns("Code").Value)
                MyOrderList.OrderDate.Value = MyResult.rdoColumns("OrderDate").Value
                MyOrderList.ClientCode.SQLToVB(MyResult.rdoColumns("Client_Code").Value)
                ' As in Make, a failed client lookup does not stop the loop because AddNew resets
                ' Status. Here the name is simply not updated.
                Status = GGCLientGGCGlobal_definst.GGC.FindClient(GGCLientGGCGlobal_definst.GGC.CompanyCode, MyOrderList.ClientCode, MyClient)
                If Status = True Then _
                    MyOrderList.ClientName.SQLToVB(MyClient.Name.Value & " " & MyClient.SurName.Value)
                If IsDBNull(MyResult.rdoColumns("Status_ListCode").Value) = True Then
                    MyOrderList.StatusLabel.Value = ""
                Else
                    ' LookupCode is a single buffer reused for every lookup. Each lookup reloads
                    ' it just before the call.
                    LookupCode.SQLToVB(MyResult.rdoColumns("Status_ListCode").Value)
                    Status = GDataGDGlobal_definst.GD.FindInfoListItem(MyOrderList.CompanyCode, GGCLientGGCGlobal_definst.GGC.CConfig.OrderStatusList, LookupCode, InfoListItem)
                    If Status = True Then
                        MyOrderList.StatusLabel.SQLToVB(InfoListItem.Label)
                    End If
                End If
                If IsDBNull(MyResult.rdoColumns("OrderSource_ListCode").Value) = True Then
                    MyOrderList.SourceLabel.Value = ""
                Else
                    LookupCode.SQLToVB(MyResult.rdoColumns("OrderSource_ListCode").Value)
                    Status = GDataGDGlobal_definst.GD.FindInfoListItem(MyOrderList.CompanyCode, GGCLientGGCGlobal_definst.GGC.CConfig.OrderSourceList, LookupCode, InfoListItem)
                    If Status = True Then
                        MyOrderList.SourceLabel.SQLToVB(InfoListItem.Label)
                    End If
                End If
                If IsDBNull(MyResult.rdoColumns("ExpectedSaleDate").Value) = True Then
                    MyOrderList.SaleDate.SetDateTimeNull()
                Else
                    MyOrderList.SaleDate.Value = MyResult.rdoColumns("ExpectedSaleDate").Value
                End If
                If IsDBNull(MyResult.rdoColumns("SaleCashDeskModel").Value) = True Then
                    MyOrderList.CashdeskModelCode.Value = ""
                    MyOrderList.CashdeskModelLabel.Value = ""
                Else
                    LookupCode.SQLToVB(MyResult.rdoColumns("SaleCashDeskModel").Value)
                    ' The model code is stored even when the lookup fails, so the report then
                    ' shows the raw code without a label.
                    Status = GDataGDGlobal_definst.GD.FindCashDeskModel(MyOrderList.CompanyCode, LookupCode, CDM)
                    MyOrderList.CashdeskModelCode.SQLToVB(LookupCode)
                    If Status = True Then
                        MyOrderList.CashdeskModelLabel.Value = CDM.Label.Value
                    End If
                End If
                MyOrderList.SendToHome.Value = MyResult.rdoColumns("SendToHome").Value

                If IsDBNull(MyResult.rdoColumns("Address1").Value) = False Then _
                    MyOrderList.Address1.SQLToVB(MyResult.rdoColumns("Address1").Value)
                If IsDBNull(MyResult.rdoColumns("Address2").Value) = False Then _
                    MyOrderList.Address2.SQLToVB(MyResult.rdoColumns("Address2").Value)
                If IsDBNull(MyResult.rdoColumns("Address3").Value) = False Then _
                    MyOrderList.Address3.SQLToVB(MyResult.rdoColumns("Address3").Value)
                If IsDBNull(MyResult.rdoColumns("PostCode").Value) = False Then _
                    MyOrderList.PostCode.SQLToVB(MyResult.rdoColumns("PostCode").Value)
                If IsDBNull(MyResult.rdoColumns("Town").Value) = False Then _
                    MyOrderList.Town.SQLToVB(MyResult.rdoColumns("Town").Value)
                'Country
                If IsDBNull(MyResult.rdoColumns("Country_ListCode").Value) = True Then
                    MyOrderList.CountryLabel.Value = ""
                Else
                    LookupCode.SQLToVB(MyResult.rdoColumns("Country_ListCode").Value)
                    Status = GDataGDGlobal_definst.GD.FindInfoListItem(MyOrderList.CompanyCode, GGCLientGGCGlobal_definst.GGC.CConfig.InfoListCountry, LookupCode, InfoListItem)
                    If Status = True Then
                        MyOrderList.CountryLabel.SQLToVB(InfoListItem.Label)
                    End If
                End If

                ' InsertDate is copied without a null check, unlike the cancel date below, which
                ' may be null.
                MyOrderList.InsertDate.Value = MyResult.rdoColumns("InsertDate").Value

                If IsDBNull(MyResult.rdoColumns("CancelDate").Value) Then
                    MyOrderList.CancelDate.SetDateTimeNull()
                Else
                    MyOrderList.CancelDate.Value = MyResult.rdoColumns("CancelDate").Value
                End If

                If IsDBNull(MyResult.rdoColumns("CancelReason_ListCode").Value) Then
                    MyOrderList.CancelReasonLabel.Value = ""
                Else
                    LookupCode.SQLToVB(MyResult.rdoColumns("CancelReason_ListCode").Value)
                    Status = GDataGDGlobal_definst.GD.FindInfoListItem(MyOrderList.CompanyCode, GGCLientGGCGlobal_definst.GGC.CConfig.OrderCancelReasonList, LookupCode, InfoListItem)
                    If Status = True Then
                        MyOrderList.CancelReasonLabel.SQLToVB(InfoListItem.Label)
                    End If

                End If

                If IsDBNull(MyResult.rdoColumns("ExternalRef").Value) = False Then _
                    MyOrderList.ExternalRef.SQLToVB(MyResult.rdoColumns("ExternalRef").Value)

                If IsDBNull(MyResult.rdoColumns("Comment").Value) = False Then _
                    MyOrderList.Comment.SQLToVB(MyResult.rdoColumns("Comment").Value)

                ' The insert result alone decides whether the loop moves on, since it replaces
                ' every lookup status set above.
                Status = MyOrderList.AddNew(True)
                If Status = True Then _
                    MyResult.MoveNext()
            Loop
        End If
        AddNewOrderList = Status
    End Function

    ''' <summary>
    ''' Copies ticket lines into GRSOOrderList and totals them; only rows that AddNew accepts count
    ''' toward the sums. Example: two lines with amounts 120 and 60, where ExtractTax returns 20 and
    ''' 10, give sumAmount 180 and sumTax 30. THValue is then 150, VATValue 30 and TTCValue 180,
    ''' each formatted in the main currency. An empty result formats three zeros.
    ''' </summary>
    Private Function AddNewSOOrderList(ByRef MyResult As GBasic.GMDBResultSet) As Boolean

        Dim MyOrderList As New GRSOOrderList
        Dim TicketCode As New GBasic.GBString
        Dim TaxRate As GBasic.GBDouble = New GBasic.GBDouble
        Dim Amount As New GBasic.GBDouble
        Dim Tax As New GBasic.GBDouble
        Dim sumTax As Double
        Dim sumAmount As Double

        Dim Status As Boolean
        Status = True

        If MyResult.EOF = False Then
            Do Until MyResult.EOF Or Status = False
                MyOrderList.CompanyCode.SQLToVB(MyResult.rdoColumns("CompanyCode").Value)
                ' InternalRef and TicketUsage are read without null checks, so the ticket query
                ' must always return them.
                MyOrderList.InternalRef = MyResult.rdoColumns("InternalRef").Value
                MyOrderList.OrderCode.SQLToVB(MyResult.rdoColumns("Order_Code").Value)
                If IsDBNull(MyResult.rdoColumns("TicketCode").Value) Then
                    MyOrderList.TicketCode.Value = ""
                Else
                    TicketCode.SQLToVB(MyResult.rdoColumns("TicketCode").Value)
                    ' The stored ticket code is the code followed by its usage number; for
                    ' example, code "T10" with usage 2 gives "T102".
                    Dim usage As Short = MyResult.rdoColumns("TicketUsage").Value
                    If Status = True Then _
                        MyOrderList.TicketCode.SQLToVB(TicketCode.Value & usage)
                End If
                MyOrderList.TicketLabel.Value = ""
                If IsDBNull(MyResult.rdoColumns("TicketLabel").Value) = False Then _
                    MyOrderList.TicketLabel.SQLToVB(MyResult.rdoColumns("TicketLabel").Value)
                ' A null quantity is stored as 0, while a null price, amount or tax rate is stored
                ' as a null value rather than zero.
                If IsDBNull(MyResult.rdoColumns("Quantity").Value) Then
                    MyOrderList.Quantity = 0
                Else
                    MyOrderList.Quantity = MyResult.rdoColumns("Quantity").Value
                End If
                If IsDBNull(MyResult.rdoColumns("TicketPrice").Value) Then
                    MyOrderList.TicketPrice.SetNull()
                Else
                    MyOrderList.TicketPrice.Value = MyResult.rdoColumns("TicketPrice").Value
                End If
                If IsDBNull(MyResult.rdoColumns("Amount").Value) Then
                    MyOrderList.Amount.SetNull()
                Else
                    MyOrderList.Amount.Value = MyResult.rdoColumns("Amount").Value
                End If
                If IsDBNull(MyResult.rdoColumns("TaxRate").Value) Then
                    MyOrderList.TaxRate.SetNull()
                Else
                    MyOrderList.TaxRate.Value = MyResult.rdoColumns("TaxRate").Value
                End If
                If IsDBNull(MyResult.rdoColumns("PriceGroupCode").Value) Then
                    MyOrderList.PriceGroupCode.Value = ""
                Else
                    MyOrderList.PriceGroupCode.SQLToVB(MyResult.rdoColumns("PriceGroupCode").Value)
                End If
                If IsDBNull(MyResult.rdoColumns("StartValidityDate").Value) Then
                    MyOrderList.StartValidityDate.SetDateTimeNull()
                Else
                    MyOrderList.StartValidityDate.Value = MyResult.rdoColumns("StartValidityDate").Value
                End If

                'calcule totalht et totalttc (chaque ligne par ticket)
                Status = MyOrderList.AddNew(True)
                If Status Then
                    ' For the totals, a null rate or amount counts as 0, unlike the stored record,
                    ' where it stays null.
                    TaxRate.Value = If(IsDBNull(MyResult.rdoColumns("TaxRate").Value), 0.0, MyResult.rdoColumns("TaxRate").Value)
                    Amount.Value = If(IsDBNull(MyResult.rdoColumns("Amount").Value), 0.0, MyResult.rdoColumns("Amount").Value)
                    ' The tax is extracted from the line amount and the line rate, so each line is
                    ' taxed at its own rate before summing.
                    Tax.Value = GDataGDGlobal_definst.GD.ExtractTax(Amount, TaxRate).Value
                    sumTax += Tax.Value
                    sumAmount += Amount.Value
                    MyResult.MoveNext()
                End If
            Loop
        End If

        ' The total excluding tax is found by subtracting the summed tax from the summed amount,
        ' not by adding up per-line net values.
        THValue.Value = GDataGDGlobal_definst.GD.MainCurrency.FormatCurrency(sumAmount - sumTax, True)
        VATValue.Value = GDataGDGlobal_definst.GD.MainCurrency.FormatCurrency(sumTax, True)
        TTCValue.Value = GDataGDGlobal_definst.GD.MainCurrency.FormatCurrency(sumAmount, True)

        AddNewSOOrderList = Status
    End Function

    ''' <summary>
    ''' report is a string compared against enum members; with Option Strict Off it is converted to
    ''' a number, so "0" selects the list report and "1" the detail report. Any other number gets
    ''' only the common settings, and text that is not numeric fails to convert. PathFile receives
    ''' the report file name read from Config.
    ''' </summary>
    Public Sub Edit(ByRef report As String, ByRef PathFile As String, ByRef StatusLabel As String, ByRef OrderCode As GBasic.GBString, ByRef dest As GUI.GReportViewer.DestinationEnum)
        Dim MyCompany As New GData.GCompany
        Dim status As Boolean = True
        Dim SQL1 As String
        Dim SQL2 As String


        ' GRCI.CR is shared, so it is reset first to clear settings left by any earlier report.
        GRCI.CR.Reset()

        Select Case report
            Case EOrderList.ERLEdit
                ' The ReadString result is not checked, and the default is an empty file name.
                status = Config.ReadString("OrderList", "ReportList", "",
                                                PathFile, False)
            Case EOrderList.ERLTitle
                status = Config.ReadString("OrderList", "Report", "",
                                                PathFile, False)
        End Select

        ' FindCompany's result is not checked, so a failed lookup leaves the company name and code
        ' empty in the parameter field.
        status = GDataGDGlobal_definst.GD.FindCompany(GGCLientGGCGlobal_definst.GGC.CompanyCode, MyCompany)

        ' Formula 0 is shared by both reports and combines the ERLEdit message, the current time
        ' and the active season label. In the detail report it stays on the main report, because
        ' the later writes to index 0 happen after the switch to the subreport.
        GRCI.CR.FFormulas(0) = "FRHNow='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderList, EOrderList.ERLEdit)) & " " & Now & " - " & GBasicGBGlobal_definst.GB.VBtoCR(GBasicGBGlobal_definst.GB.ActiveSeasonLabel) & "'"

        ' The report file path is relative to GB.G7Path.
        GRCI.CR.ReportFileName = GBasicGBGlobal_definst.GB.G7Path & "\" & PathFile

        Select Case report
            Case EOrderList.ERLEdit
                ' The window title is the list title, the caller's status label and a trailing
                ' "s"; for example, status "Open" gives "<title> Opens".
                GRCI.CR.WindowTitle = MMessage.FindMessage(EGGCDomain.EGGCDOrderList, EOrderList.ERLTitle) & " " &
                           StatusLabel & "s"

                GRCI.CR.ReportTitle = GRCI.CR.WindowTitle
                ' Uses the name;value;flag form; for example, company "North" with code "01" gives
                ' "PCompany;North (01);TRUE".
                GRCI.CR.ParameterFields(0) = "PCompany;" & MyCompany.Name.Value & " (" & MyCompany.Code.Value & ");TRUE"
                GRCI.CR.FFormulas(1) = "FRHDate='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderList, EOrderList.ERLFRHDate)) & "'"
                GRCI.CR.FFormulas(2) = "FRHCode='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderList, EOrderList.ERLFRHCode)) & "'"
                GRCI.CR.FFormulas(3) = "FRHClient='" & GBasicGBGlobal_definst.GB.Tabul(GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderList, EOrderList.ERLFRHClient)), NBSPACE) & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderList, EOrderList.ERLFRHNameSurname)) & "'"
                GRCI.CR.FFormulas(4) = "FRHSaleDate='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderList, EOrderList.ERLFRHSaleDate)) & "'"
                GRCI.CR.FFormulas(5) = "FRHCDM='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderList, EOrderList.ERLFRHCDM)) & "'"
                GRCI.CR.FFormulas(6) = "FRHAmount='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderList, EOrderList.ERLFRHAmount)) & "'"
                GRCI.CR.FFormulas(7) = "FRHExternalRef='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderList, EOrderList.ERLFRHExternalRef)) & "'"
                GRCI.CR.FFormulas(8) = "FFormat='" & GDataGDGlobal_definst.GD.MainCurrency.CFormat.VBtoCR & "'"

                ' When WithBlank is set, the currency code gets a space on the side next to the
                ' amount: after the code if SymbolFirst is set ("EUR "), otherwise before it ("
                ' EUR"). Although named SQL1, it holds report text.
                SQL1 = GDataGDGlobal_definst.GD.MainCurrency.CodeAlpha.VBtoCR()
                If GDataGDGlobal_definst.GD.MainCurrency.WithBlank.Value = True Then
                    If GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value = True Then
                        SQL1 &= " "
                    Else
                        SQL1 = " " & SQL1
                    End If
                End If
                GRCI.CR.FFormulas(9) = "FCodeAlpha='" & SQL1 & "'"

            Case EOrderList.ERLTitle
                GRCI.CR.WindowTitle = MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDTitle)

                GRCI.CR.ReportTitle = GRCI.CR.WindowTitle
                GRCI.CR.ParameterFields(0) = "PCompanyName;" & MyCompany.Name.Value & ";TRUE"
                GRCI.CR.FFormulas(1) = "FRHOrderCode='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHOrderCode)) & "'"
                GRCI.CR.FFormulas(2) = "FRHOrderDate='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHOrderDate)) & "'"
                GRCI.CR.FFormulas(3) = "FRHClient='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHClient)) & "'"
                GRCI.CR.FFormulas(4) = "FRHRecord='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHRecord)) & "'"
                GRCI.CR.FFormulas(5) = "FRHEdit='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHEdit)) & "'"
                GRCI.CR.FFormulas(6) = "FRHCancel='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHCancel)) & "'"
                GRCI.CR.FFormulas(7) = "FRHReason='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHReason)) & "'"
                GRCI.CR.FFormulas(8) = "FRHStatus='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHStatus)) & "'"
                GRCI.CR.FFormulas(9) = "FRHSource='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHSource)) & "'"
                GRCI.CR.FFormulas(10) = "FRHRef='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHRef)) & "'"
                GRCI.CR.FFormulas(11) = "FRHComment='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHComment)) & "'"
                GRCI.CR.FFormulas(12) = "FRHSale='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHSale)) & "'"
                GRCI.CR.FFormulas(13) = "FRHCDM='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHCDM)) & "'"
                GRCI.CR.FFormulas(14) = "FRHSendToHome='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHSendToHome)) & "'"
                GRCI.CR.FFormulas(15) = "FRHAddress='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHAddress)) & "'"
                GRCI.CR.FFormulas(16) = "FYes='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFYes)) & "'"
                GRCI.CR.FFormulas(17) = "FNo='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFNo)) & "'"

                ' The caller's StatusLabel is shown as the order's internal status in the detail
                ' report.
                GRCI.CR.FFormulas(18) = "FRHInternalStatus='" & GBasicGBGlobal_definst.GB.VBtoCR(StatusLabel) & "'"
                ' The formulas that follow reuse indices 0 to 15 for the Tickets subreport. All
                ' main-report formulas must be set before this line, and the subreport ones after
                ' it.
                GRCI.CR.SubreportToChange = "Tickets"
                GRCI.CR.FFormulas(0) = "FRHStartDate='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHStartDate)) & "'"
                GRCI.CR.FFormulas(1) = "FRHQuantity='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHQuantity)) & "'"
                GRCI.CR.FFormulas(2) = "FRHTicket='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHTicket)) & "'"
                GRCI.CR.FFormulas(3) = "FRHLabel='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHLabel)) & "'"
                GRCI.CR.FFormulas(4) = "FRHPriceGroup='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHPriceGroup)) & "'"
                GRCI.CR.FFormulas(5) = "FRHTicketPrice='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHTicketPrice)) & "'"
                GRCI.CR.FFormulas(6) = "FRHTaxRate='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHTaxRate)) & "'"
                GRCI.CR.FFormulas(7) = "FRHAmount='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHAmount)) & "'"
                GRCI.CR.FFormulas(8) = "FPFTHValue='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHTHValue)) & "'"
                GRCI.CR.FFormulas(9) = "FPFVATValue='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHVATValue)) & "'"
                GRCI.CR.FFormulas(10) = "FPFTTCValue='" & GBasicGBGlobal_definst.GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDOrderDetail, EOrderDetail.ERDFRHTTCValue)) & "'"
                GRCI.CR.FFormulas(11) = "FFormat='" & GDataGDGlobal_definst.GD.MainCurrency.CFormat.VBtoCR & "'"
                SQL2 = GDataGDGlobal_definst.GD.MainCurrency.CodeAlpha.VBtoCR()
                If GDataGDGlobal_definst.GD.MainCurrency.WithBlank.Value = True Then
                    If GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value = True Then
                        SQL2 &= " "
                    Else
                        SQL2 = " " & SQL2
                    End If
                End If
                GRCI.CR.FFormulas(12) = "FCodeAlpha='" & SQL2 & "'"
                ' These are the totals from the last AddNewSOOrderList run on this instance.
                GRCI.CR.FFormulas(13) = "FGTHValue='" & THValue.VBtoCR & "'"
                GRCI.CR.FFormulas(14) = "FGVATValue='" & VATValue.VBtoCR & "'"
                GRCI.CR.FFormulas(15) = "FGTTCValue='" & TTCValue.VBtoCR & "'"
                ' Targeting switches back to the main report before launch.
                GRCI.CR.SubreportToChange = ""
        End Select

        ' Action = 1 comes last, after InitCR, so every formula, parameter and setting above is in
        ' place when the report runs.
        GRCI.CR.WindowState = FormWindowState.Maximized
        GRCI.CR.Destination = dest
        GRCI.InitCR()
        GRCI.CR.Action = 1

    End Sub
    ''' <summary>
    ''' Drops the references to the three formatted total strings.
    ''' </summary>
    Private Sub Class_Terminate_Renamed()
        THValue = Nothing
        VATValue = Nothing
        TTCValue = Nothing
    End Sub
End Class
