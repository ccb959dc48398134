''' <summary>The members of GGData that the export part (012) reads: cashiers, contract customers, calendar periods.</summary>
Partial Public Class GGData
    Public Function FindCashier(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByRef Cashier As GCashier) As Boolean
        Return FindRow(Cashier, "SELECT * FROM Cashier WHERE CompanyCode=@p0 AND Code=@p1", CompanyCode.Value, Code.Value)
    End Function

    ''' <summary>
    ''' The company's cashiers whose export mail alert is AllTime or the given context, by code.
    ''' </summary>
    Public Function GetCashiersWithExportMailAlert(ByVal CompanyCode As GBasic.GBString, ByVal Context As GCashier.EMailAdvertType) As List(Of GCashier)
        Return ReadAll(Of GCashier)("SELECT * FROM Cashier WHERE CompanyCode=@p0 AND ExportMailAlert IN (@p1, @p2) ORDER BY Code", CompanyCode.Value, CInt(GCashier.EMailAdvertType.AllTime), CInt(Context))
    End Function

    Public Function GetContractCustomers(ByVal CompanyCode As GBasic.GBString) As List(Of GContractCustomer)
        Return ReadAll(Of GContractCustomer)("SELECT * FROM ContractCustomer WHERE CompanyCode=@p0", CompanyCode.Value)
    End Function

    ''' <summary>The periods of the company's calendars; a period without a start or end date has Nothing there.</summary>
    Public Function GetCalendarPeriods(ByVal CompanyCode As GBasic.GBString) As List(Of GPeriod)
        Dim Periods As New List(Of GPeriod)
        For Each Row In DataBase.Query("SELECT StartDate, EndDate, PeriodType_Code FROM CalendarPeriod WHERE Calendar_CompanyCode=@p0", CompanyCode.Value)
            Dim Period As New GPeriod
            GDDataBase.Fill(Row, Period)
            If IsDBNull(Row("StartDate")) Then Period.StartDate = Nothing
            If IsDBNull(Row("EndDate")) Then Period.EndDate = Nothing
            Periods.Add(Period)
        Next
        Return Periods
    End Function

    Private Function ReadAll(Of T As New)(ByVal Sql As String, ByVal ParamArray Values() As Object) As List(Of T)
        Dim Items As New List(Of T)
        For Each Row In DataBase.Query(Sql, Values)
            Dim Item As New T
            GDDataBase.Fill(Row, Item)
            Items.Add(Item)
        Next
        Return Items
    End Function
End Class
