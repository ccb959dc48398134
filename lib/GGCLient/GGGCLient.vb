''' <summary>
''' The client library: clients, their badges and sale history in the client data base
''' (GB.GPath\DB\GClient.mdb, a SQLite file made from GGCLient.sql on first use, reached through
''' the DSN "GClient" for the SQL its callers build).
''' </summary>
Public Class GGGCLient
    Friend Shared DataBase As GCDataBase
    Private MDB As GBasic.GMDB
    Public CConfig As New GCConfig

    Public Function Init() As Boolean
        Dim GB As GBasic.GGBasic = New GBasic.GBGlobal().GB
        Dim FileName As String = GB.GPath & "\DB\GClient.mdb"
        DataBase = New GCDataBase
        If Not DataBase.Open(FileName) Then Return False
        Dim Dsn As New GBasic.GDsn
        Dsn.InitSQLServer("GClient", FileName, "GClient")
        Dsn.Save()
        MDB = New GBasic.GMDB
        Return MDB.Init("GClient")
    End Function

    Public ReadOnly Property IsConnected() As Boolean
        Get
            Return MDB IsNot Nothing
        End Get
    End Property

    Public Sub DisconnectDB()
        If MDB IsNot Nothing Then MDB.Dispose()
        MDB = Nothing
    End Sub

    Public ReadOnly Property BaseType() As GBasic.GDeclaration.EDBDriverType
        Get
            Return MDB.BaseType
        End Get
    End Property

    ''' <summary>
    ''' The client rows (AddNew) and the callers' SQL (ExecuteQuery) go through one transaction.
    ''' </summary>
    Public Function BeginTransaction() As Boolean
        DataBase.Transaction = DataBase.Connection.BeginTransaction()
        Return True
    End Function

    Public Function EndTransaction(ByVal Result As Boolean) As Boolean
        If DataBase.Transaction Is Nothing Then Return False
        If Result Then DataBase.Transaction.Commit() Else DataBase.Transaction.Rollback()
        DataBase.Transaction = Nothing
        Return True
    End Function

    Public Function ExecuteQuery(ByVal Query As String) As Boolean
        Return DataBase.Execute(Query)
    End Function

    Public Function FindClient(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByRef Client As GClient) As Boolean
        Return FindRow(Client, "SELECT * FROM Client WHERE CompanyCode=@p0 AND Code=@p1", CompanyCode.Value, Code.Value)
    End Function

    ''' <summary>
    ''' The client who held badge NumBadge on OperationDate.
    ''' </summary>
    Public Function FindClientFromOperationDate(ByVal CompanyCode As GBasic.GBString, ByVal NumBadge As GBasic.GBString, ByVal OperationDate As GBasic.GBDate, ByRef ClientCode As GBasic.GBString) As Boolean
        Dim Rows = DataBase.Query("SELECT Client_Code FROM BadgeHisto WHERE CompanyCode=@p0 AND NumBadge=@p1 AND DeliveryDate<=@p2 AND EndValidityDate>=@p2", CompanyCode.Value, NumBadge.Value, OperationDate.Value)
        If Rows.Count = 0 Then Return False
        ClientCode.Value = CStr(Rows(0)("Client_Code"))
        Return True
    End Function

    Public Function FindClientSaleOperation(ByVal CompanyCode As GBasic.GBString, ByVal CashStateRef As GBasic.GBString, ByVal InternalRef As Double, ByRef Operation As GClientSaleOperation) As Boolean
        Return FindRow(Operation, "SELECT * FROM ClientSaleOperation WHERE CompanyCode=@p0 AND CashState_InternalRef=@p1 AND InternalRef=@p2", CompanyCode.Value, CashStateRef.Value, InternalRef)
    End Function

    ''' <summary>
    ''' The serial numbers of the client's badges, separated by ';'; OnlyValid keeps the valid ones.
    ''' </summary>
    Public Function FindSerialNumberFromClient(ByVal CompanyCode As GBasic.GBString, ByVal ClientCode As GBasic.GBString, ByVal OnlyValid As Boolean, ByRef SerialNumbers As GBasic.GBString) As Boolean
        Dim Numbers As New List(Of String)
        For Each Row In DataBase.Query("SELECT NumBadge, Valid FROM BadgeHisto WHERE CompanyCode=@p0 AND Client_Code=@p1", CompanyCode.Value, ClientCode.Value)
            If Not OnlyValid OrElse CBool(Row("Valid")) Then Numbers.Add(CStr(Row("NumBadge")))
        Next
        SerialNumbers.Value = String.Join(";", Numbers)
        Return Numbers.Count > 0
    End Function

    Public Function FindBadgeHistoFromSerialNumber(ByVal CompanyCode As GBasic.GBString, ByVal NumBadge As GBasic.GBString, ByVal OnlyValid As Boolean, ByRef BadgeHisto As GBadgeHisto) As Boolean
        Dim Sql As String = "SELECT * FROM BadgeHisto WHERE CompanyCode=@p0 AND NumBadge=@p1"
        If OnlyValid Then Sql &= " AND Valid=1"
        Dim Rows = DataBase.Query(Sql, CompanyCode.Value, NumBadge.Value)
        If Rows.Count = 0 Then Return False
        GCDataBase.Fill(Rows(0), BadgeHisto)
        Return True
    End Function

    Private Function FindRow(ByVal Target As Object, ByVal Sql As String, ByVal ParamArray Values() As Object) As Boolean
        Dim Rows = DataBase.Query(Sql, Values)
        If Rows.Count <> 1 Then Return False
        GCDataBase.Fill(Rows(0), Target)
        Return True
    End Function
End Class
