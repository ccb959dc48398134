Imports GBasic

''' <summary>
''' The members of the client layer that the accounting part (010) calls: badges and the sale history
''' of clients, kept in the main data base beside the clients, in the transaction of GD's data base.
''' </summary>
Partial Public Class GGCClient
    ''' <summary>Opens the client layer for the data layer's company.</summary>
    Public Function Init() As Boolean
        Return Init(False, GD.CompanyCode.Value)
    End Function

    ''' <summary>The client layer has no connection of its own: GD's data base stays open for GD.</summary>
    Public Sub DisconnectDB()
    End Sub

    Public Function BeginTransaction() As Boolean
        Return GD.MDB.BeginTransaction()
    End Function

    Public Function EndTransaction(ByVal Result As Boolean) As Boolean
        Return GD.MDB.EndTransaction(Result)
    End Function

    Public Function ExecuteQuery(ByVal Query As String) As Boolean
        Return GD.MDB.ExecuteQuery(Query)
    End Function

    ''' <summary>
    ''' The client who held badge NumBadge on OperationDate.
    ''' </summary>
    Public Function FindClientFromOperationDate(ByVal CompanyCode As GBString, ByVal NumBadge As GBString, ByVal OperationDate As GBDate, ByRef ClientCode As GBString) As Boolean
        Dim rs As GMDBResultSet = Nothing
        If Not GD.MDB.ExecuteParamQueryWithResult("SELECT Client_Code FROM BadgeHisto WHERE CompanyCode=@p0 AND NumBadge=@p1 AND DeliveryDate<=@p2 AND EndValidityDate>=@p2", rs, CompanyCode.Value, NumBadge.Value, OperationDate.Value) OrElse rs.EOF Then Return False
        ClientCode.SQLToVB(rs.rdoColumns("Client_Code").Value)
        Return True
    End Function

    Public Function FindClientSaleOperation(ByVal CompanyCode As GBString, ByVal CashStateRef As GBString, ByVal InternalRef As Double, ByRef Operation As GClientSaleOperation) As Boolean
        Return FindRow(Operation, "SELECT * FROM ClientSaleOperation WHERE CompanyCode=@p0 AND CashState_InternalRef=@p1 AND InternalRef=@p2", CompanyCode.Value, CashStateRef.Value, InternalRef)
    End Function

    ''' <summary>
    ''' The serial numbers of the client's badges, separated by ';'; OnlyValid keeps the valid ones.
    ''' </summary>
    Public Function FindSerialNumberFromClient(ByVal CompanyCode As GBString, ByVal ClientCode As GBString, ByVal OnlyValid As Boolean, ByRef SerialNumbers As GBString) As Boolean
        Dim rs As GMDBResultSet = Nothing
        Dim Numbers As New List(Of String)
        If Not GD.MDB.ExecuteParamQueryWithResult("SELECT NumBadge, Valid FROM BadgeHisto WHERE CompanyCode=@p0 AND Client_Code=@p1", rs, CompanyCode.Value, ClientCode.Value) Then Return False
        While Not rs.EOF
            If Not OnlyValid OrElse CBool(rs.rdoColumns("Valid").Value) Then Numbers.Add(CStr(rs.rdoColumns("NumBadge").Value))
            rs.MoveNext()
        End While
        SerialNumbers.Value = String.Join(";", Numbers)
        Return Numbers.Count > 0
    End Function

    Public Function FindBadgeHistoFromSerialNumber(ByVal CompanyCode As GBString, ByVal NumBadge As GBString, ByVal OnlyValid As Boolean, ByRef BadgeHisto As GBadgeHisto) As Boolean
        Dim Sql As String = "SELECT * FROM BadgeHisto WHERE CompanyCode=@p0 AND NumBadge=@p1"
        If OnlyValid Then Sql &= " AND Valid=1"
        Return FindRow(BadgeHisto, Sql, CompanyCode.Value, NumBadge.Value)
    End Function

    ''' <summary>Copies the first row of Sql into the public fields of Target that have a column.</summary>
    Private Function FindRow(ByVal Target As Object, ByVal Sql As String, ByVal ParamArray Values() As Object) As Boolean
        Dim rs As GMDBResultSet = Nothing
        If Not GD.MDB.ExecuteParamQueryWithResult(Sql, rs, Values) OrElse rs.EOF Then Return False
        For Each f As Reflection.FieldInfo In Target.GetType().GetFields()
            Dim v As Object
            Try
                v = rs.rdoColumns(f.Name).Value
            Catch ex As Exception
                Continue For ' a field the table has no column for
            End Try
            If IsDBNull(v) Then Continue For
            If f.FieldType.Namespace = "GBasic" Then
                CallByName(f.GetValue(Target), "SQLToVB", CallType.Method, v)
            Else
                f.SetValue(Target, Convert.ChangeType(v, f.FieldType))
            End If
        Next
        Return True
    End Function

    ''' <summary>Inserts the public fields of Target as the columns of one row of Table.</summary>
    Friend Function Insert(ByVal Table As String, ByVal Target As Object) As Boolean
        Dim Names As New List(Of String), Marks As New List(Of String), Values As New List(Of Object)
        For Each f As Reflection.FieldInfo In Target.GetType().GetFields()
            Dim v As Object = f.GetValue(Target)
            If f.FieldType.Namespace = "GBasic" Then v = CallByName(v, "Value", CallType.Get)
            Names.Add(f.Name) : Marks.Add("@p" & Marks.Count) : Values.Add(v)
        Next
        Return GD.MDB.ExecuteParamQuery("INSERT INTO " & Table & " (" & String.Join(",", Names) & ") VALUES (" & String.Join(",", Marks) & ")", Values.ToArray())
    End Function

    Friend Function Execute(ByVal Sql As String, ByVal ParamArray Values() As Object) As Boolean
        Return GD.MDB.ExecuteParamQuery(Sql, Values)
    End Function
End Class
