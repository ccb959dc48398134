''' <summary>
''' The data library: companies, contract customers, calendars, price groups and settings of the
''' main data base (GB.GPath\DB\GData.mdb, a SQLite file made from GData.sql on first use, reached
''' through the DSN "GData" for the SQL its callers build).
''' </summary>
Public Class GGData
    Friend Shared DataBase As GDDataBase
    Private MDB As GBasic.GMDB
    Public CompanyCode As New GBasic.GBString
    Public [Error] As New GBasic.GError
    Public MainCurrency As New GCurrency
    Public GDConfig As New GGDConfig
    Public GDCB As New GDCBlock.GGDCBlock
    Public GDCComm As New GDCComm.GGDCComm

    ''' <summary>
    ''' Opens the main data base and reads the first company's settings.
    ''' </summary>
    Public Function Init() As Boolean
        Dim GB As GBasic.GGBasic = New GBasic.GBGlobal().GB
        Dim FileName As String = GB.GPath & "\DB\GData.mdb"
        DataBase = New GDDataBase
        If Not DataBase.Open(FileName) Then Return False
        Dim Dsn As New GBasic.GDsn
        Dsn.InitSQLServer("GData", FileName, "GData")
        Dsn.Save()
        MDB = New GBasic.GMDB
        If Not MDB.Init("GData") Then Return False
        GDCB.MDB = MDB : GDCB.Connection = DataBase.Connection
        GDCComm.MDB = MDB : GDCComm.Connection = DataBase.Connection
        Dim Rows = DataBase.Query("SELECT * FROM Config")
        If Rows.Count > 0 Then
            GDDataBase.Fill(Rows(0), GDConfig)
            CompanyCode.Value = CStr(Rows(0)("CompanyCode"))
            MainCurrency.Code.Value = CStr(Rows(0)("MainCurrencyCode"))
        End If
        Return True
    End Function

    Public Function FindCompany(ByVal Code As GBasic.GBString, ByRef Company As GCompany) As Boolean
        Return FindRow(Company, "SELECT * FROM Company WHERE Code=@p0", Code.Value)
    End Function

    Public Function FindContractCustomer(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByRef ContractCustomer As GContractCustomer) As Boolean
        Return FindRow(ContractCustomer, "SELECT * FROM ContractCustomer WHERE CompanyCode=@p0 AND Code=@p1", CompanyCode.Value, Code.Value)
    End Function

    Public Function FindCalendar(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByVal Type As Integer, ByRef Calendar As GCalendar) As Boolean
        Return FindRow(Calendar, "SELECT * FROM Calendar WHERE CompanyCode=@p0 AND Code=@p1 AND Type=@p2", CompanyCode.Value, Code.Value, Type)
    End Function

    Private Function FindRow(ByVal Target As Object, ByVal Sql As String, ByVal ParamArray Values() As Object) As Boolean
        Dim Rows = DataBase.Query(Sql, Values)
        If Rows.Count <> 1 Then Return False
        GDDataBase.Fill(Rows(0), Target)
        Return True
    End Function

    ''' <summary>
    ''' The Group_Type code that GroupTicket rows carry for a kind of group.
    ''' </summary>
    Public Function GetGroupTypeCode(ByVal Kind As GDeclaration.EGroupTypeCode) As GBasic.GBString
        Return New GBasic.GBString(Kind.ToString().ToUpper())
    End Function

    Public Function ExecuteQueryWithResult(ByVal Query As String, ByRef Result As GBasic.GMDBResultSet, ByRef Nbr As Integer) As Boolean
        Return MDB.ExecuteQueryWithResult(Query, Result, Nbr)
    End Function

    Public Function ExecuteQueryWithResultNoNbr(ByVal Query As String, ByRef Result As GBasic.GMDBResultSet) As Boolean
        Return MDB.ExecuteQueryWithResultNoNbr(Query, Result)
    End Function
End Class
