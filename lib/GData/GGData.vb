Imports GBasic

''' <summary>
''' The data layer: the main data base (the ODBC data source named by [Database] DSN in INI\GData.ini,
''' its file the DBQ value of the source's registry key, else GB.GPath\DB\GData.mdb, a SQLite file made
''' from GData.sql on first use) and the look-ups on it.
''' </summary>
Partial Public Class GGData
    ''' <summary>
    ''' Shared by every GGData instance and by the entity classes that call GGData.DataBase
    ''' directly, so the last Init decides which file they all use; Rows returns an empty collection
    ''' while it is still Nothing.
    ''' </summary>
    Friend Shared DataBase As GDDataBase
    ''' <summary>
    ''' A second connection on the same path as DataBase, used by the result-set look-ups (First,
    ''' FindCurrency, FindPaymentType, the cash desk cursor) and the two ExecuteQuery pass-throughs.
    ''' </summary>
    Public MDB As GMDB
    Public [Error] As New GError
    Public DSN As String = ""
    Public IsLongProductCode As Boolean
    Public MainCurrency As GCurrency
    Public SecondCurrency As GCurrency
    Public EuroCurrency As GCurrency
    ''' <summary>
    ''' Cursor kept between calls: FindFirstCashDesk sets it and FindNextCashDesk advances it, so
    ''' FindFirstCashDesk must come first, and calling it again restarts the walk.
    ''' </summary>
    Private CashDesks As GMDBResultSet

    ''' <summary>
    ''' Builds a new GBGlobal on each read and returns its GB.
    ''' </summary>
    Private ReadOnly Property GB() As GGBasic
        Get
            Return (New GBGlobal).GB
        End Get
    End Property

    ''' <summary>
    ''' The order matters: the path must be known before either connection opens, and the currencies
    ''' are read last because FindCurrencyOfType queries through MDB.
    ''' </summary>
    Public Function Init() As Boolean
        Dim cfg As New GConfig
        Dim path As String = ""
        Dim rg As New GRegistry
        cfg.Init(GB.GPath & "\INI\GData.ini")
        cfg.ReadString("Database", "DSN", "", DSN, False)
        rg.Hkey = GBasic.GDeclaration.HKEY_REGISTRY.HKEY_LOCAL_MACHINE
        rg.Path = "Software\ODBC\ODBC.INI\" & DSN
        ' OrElse skips the registry read when DSN is empty; when DSN is set but its key has no
        ' readable DBQ, the same default file is used.
        If DSN = "" OrElse Not rg.ReadString("DBQ", path) Then path = GMDB.DataBaseFile("DB\GData.mdb")
        DataBase = New GDDataBase
        If Not DataBase.Open(path) Then Return False
        MDB = New GMDB
        If Not MDB.Init(path) Then Return False
        ' Types 1, 2 and 3 give the main, second and euro currency; FindCurrencyOfType returns an
        ' empty GCurrency rather than Nothing when no row matches.
        MainCurrency = FindCurrencyOfType(1)
        SecondCurrency = FindCurrencyOfType(2)
        EuroCurrency = FindCurrencyOfType(3)
        Return True
    End Function

    Public Function ExecuteQueryWithResultNoNbr(ByVal Sql As String, ByRef Rs As GMDBResultSet) As Boolean
        Return MDB.ExecuteQueryWithResultNoNbr(Sql, Rs)
    End Function

    ''' <summary>The first row of Sql, or Nothing.</summary>
    Private Function First(ByVal Sql As String) As GMDBResultSet
        Dim rs As GMDBResultSet = Nothing
        ' AndAlso keeps rs.EOF from being read when the query failed; the set is returned
        ' positioned on its first row.
        If MDB.ExecuteQueryWithResultNoNbr(Sql, rs) AndAlso Not rs.EOF Then Return rs
        Return Nothing
    End Function

    Private Function FindCurrencyOfType(ByVal CurrencyType As Integer) As GCurrency
        Dim rs As GMDBResultSet = First("SELECT * FROM TCurrency WHERE CurrencyType=" & CurrencyType)
        Dim c As New GCurrency
        If rs IsNot Nothing Then c.Read(rs)
        Return c
    End Function

    Public Function FindCompany(ByVal Code As GBString, ByRef Company As GCompany) As Boolean
        Company = New GCompany
        ' Company is replaced before the query, so on False the caller holds a new, unfilled
        ' GCompany.
        Return FindRow(Company, "SELECT * FROM Company WHERE Code=@p0", Code.Value)
    End Function

    Private Function FindRow(ByVal Target As Object, ByVal Sql As String, ByVal ParamArray Values() As Object) As Boolean
        Dim Rows = DataBase.Query(Sql, Values)
        ' Anything but exactly one row counts as not found: a code held by two rows returns False
        ' and fills nothing.
        If Rows.Count <> 1 Then Return False
        GDDataBase.Fill(Rows(0), Target)
        Return True
    End Function

    Public Function ExecuteQueryWithResult(ByVal Query As String, ByRef Result As GMDBResultSet, ByRef Nbr As Integer) As Boolean
        Return MDB.ExecuteQueryWithResult(Query, Result, Nbr)
    End Function

    Public Function FindCurrency(ByVal Code As GBString, ByRef Currency As GCurrency) As Boolean
        Dim rs As GMDBResultSet = First("SELECT * FROM TCurrency WHERE Code" & Code.VBtoSQLEgal)
        If rs Is Nothing Then Return False
        ' Unlike FindCompany, the caller's Currency is left untouched when no row is found.
        Currency = New GCurrency
        Currency.Read(rs)
        Return True
    End Function

    Public Function FindPaymentType(ByVal Code As GBString, ByRef PaymentType As GPaymentType) As Boolean
        Dim rs As GMDBResultSet = First("SELECT Code, Label, DisplayOrder FROM PaymentType WHERE Code" & Code.VBtoSQLEgal)
        If rs Is Nothing Then Return False
        PaymentType = New GPaymentType
        PaymentType.Code.SQLToVB(rs.rdoColumns("Code").Value)
        PaymentType.Label.SQLToVB(rs.rdoColumns("Label").Value)
        ' Raises an error when DisplayOrder is null or does not fit a Short.
        PaymentType.DisplayOrder = CShort(rs.rdoColumns("DisplayOrder").Value)
        Return True
    End Function

    ''' <summary>The item Code of the company's information list ListCode.</summary>
    Public Function FindInfoListItem(ByVal CompanyCode As GBString, ByVal ListCode As GBString, ByVal Code As GBString, ByRef Item As GInfoListItem) As Boolean
        Dim rs As GMDBResultSet = First("SELECT Code, Label FROM InfoListItem WHERE CompanyCode" & CompanyCode.VBtoSQLEgal & " AND InfoList_Code" & ListCode.VBtoSQLEgal & " AND Code" & Code.VBtoSQLEgal)
        If rs Is Nothing Then Return False
        Item = New GInfoListItem
        Item.Code.SQLToVB(rs.rdoColumns("Code").Value)
        Item.Label.SQLToVB(rs.rdoColumns("Label").Value)
        Return True
    End Function

    Public Function FindCashDeskModel(ByVal CompanyCode As GBString, ByVal Code As GBString, ByRef Model As GCashDeskModel) As Boolean
        Dim rs As GMDBResultSet = First("SELECT Code, Label FROM CashDeskModel WHERE CompanyCode" & CompanyCode.VBtoSQLEgal & " AND Code" & Code.VBtoSQLEgal)
        If rs Is Nothing Then Return False
        Model = New GCashDeskModel
        Model.Code.SQLToVB(rs.rdoColumns("Code").Value)
        Model.Label.SQLToVB(rs.rdoColumns("Label").Value)
        Return True
    End Function

    ''' <summary>The company's first cash desk; FindNextCashDesk gives the following ones.</summary>
    Public Function FindFirstCashDesk(ByVal CompanyCode As GBString, ByRef CashDesk As GCashDesk) As Boolean
        ' With ORDER BY Code, desks come back in code order; First stores Nothing when the company
        ' has none.
        CashDesks = First("SELECT Code, Label FROM CashDesk WHERE CompanyCode" & CompanyCode.VBtoSQLEgal & " ORDER BY Code")
        Return ReadCashDesk(CashDesk)
    End Function

    Public Function FindNextCashDesk(ByRef CashDesk As GCashDesk) As Boolean
        If CashDesks Is Nothing Then Return False
        ' After the last row MoveNext reaches EOF, and ReadCashDesk then returns False.
        CashDesks.MoveNext()
        Return ReadCashDesk(CashDesk)
    End Function

    Private Function ReadCashDesk(ByRef CashDesk As GCashDesk) As Boolean
        ' On False, CashDesk keeps the value it had before the call.
        If CashDesks Is Nothing OrElse CashDesks.EOF Then Return False
        CashDesk = New GCashDesk
        CashDesk.Code.SQLToVB(CashDesks.rdoColumns("Code").Value)
        CashDesk.Label.SQLToVB(CashDesks.rdoColumns("Label").Value)
        Return True
    End Function

    ''' <summary>The tax held in an amount that includes it at Rate percent.</summary>
    Public Function ExtractTax(ByVal Amount As GBDouble, ByVal Rate As GBDouble) As GBDouble
        Dim t As New GBDouble
        ' The tax inside a gross amount: 120 at 20 percent gives 120 × 20 / 120 = 20; 10 at 5.5
        ' gives 55 / 105.5 = 0.5213, rounded to 0.52. Math.Round rounds halves to the even cent.
        t.Value = Math.Round(Amount.Value * Rate.Value / (100 + Rate.Value), 2)
        Return t
    End Function
End Class
