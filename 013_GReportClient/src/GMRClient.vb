' Copies client and family rows from a caller's query into local Client and Family tables, and
' builds a per-client follow-up of orders and payments for a report. GMRClient holds the SQL
' writes against GGlobal.MDB. GReport_Client and GReportFamily empty their table first, then read
' each source row through GGC into one reused record object and insert it with AddNew.
' GReportClientFollowup.Make fills the follow-up table and keeps two formatted balances in fields,
' and Edit later hands those to the report engine on GGlobal.GRCI.CR, so Make must run first on
' the same instance. Failed writes record the class and method name on GGlobal.GRCI.Error.
Option Strict Off
Option Explicit On

Imports GBasic
Imports GData
Imports GUI
Imports GGCLient

''' <summary>
''' Each method builds one SQL statement and runs it on GGlobal.MDB. GCommit True wraps that one
''' statement in its own transaction. GCommit False runs it inside whatever transaction the caller
''' holds, or none. The Boolean result is the only success signal returned to the caller; the error
''' record on GGlobal.GRCI only adds context for it.
''' </summary>
Friend Class GMRClient

    '*************************TABLE GClient***************************
    ''' <summary>
    ''' DeleteAllGRClient Function delete all clients  
    ''' </summary>
    ''' <param name="GCommit"> boolean</param>
    ''' <returns> boolean</returns>
    Public Function DeleteAllGRClient(ByVal GCommit As Boolean) As Boolean
        Dim Req As String
        Dim OK As Boolean

        ' OK starts True so that with GCommit False the delete always runs. With GCommit True, a
        ' failed BeginTransaction leaves OK False and the delete is skipped.
        OK = True
        If GCommit Then OK = GGlobal.MDB.BeginTransaction
        Req = "DELETE FROM Client"
        ' OK here is the delete's own result (or False when BeginTransaction failed), and it
        ' is what EndTransaction receives.
        If OK Then OK = GGlobal.MDB.ExecuteQuery(Req)

        If GCommit Then
            ' EndTransaction is called whenever GCommit is True, including when BeginTransaction
            ' itself failed, and in that case it receives False.
            GGlobal.MDB.EndTransaction(OK)
        End If
        If Not OK Then
            ' A bulk delete has no single row to describe, so only Class and Method are written
            ' here and Info is not touched.
            GGlobal.GRCI.Error.Class = "GMRClient"
            GGlobal.GRCI.Error.Method = "DeleteAllGRClient"
        End If

        DeleteAllGRClient = OK

    End Function

    ''' <summary>
    ''' DeleteAllGRFamily Function delete all families
    ''' </summary>
    ''' <param name="GCommit"> boolean </param>
    ''' <returns> boolean</returns>
    Public Function DeleteAllGRFamily(ByVal GCommit As Boolean) As Boolean
        Dim Req As String
        Dim OK As Boolean

        ' Same sequence as DeleteAllGRClient, applied to the Family table.
        OK = True
        If GCommit Then OK = GGlobal.MDB.BeginTransaction
        Req = "DELETE FROM Family"
        If OK Then OK = GGlobal.MDB.ExecuteQuery(Req)

        If GCommit Then
            GGlobal.MDB.EndTransaction(OK)
        End If

        If Not OK Then
            GGlobal.GRCI.Error.Class = "GMRClient"
            GGlobal.GRCI.Error.Method = "DeleteAllGRFamily"
        End If

        DeleteAllGRFamily = OK

    End Function
    ''' <summary>
    ''' AddNewGRClient Function add one report client
    ''' </summary>
    ''' <param name="RClient"> GRClient object</param>
    ''' <param name="GCommit"> Boolean</param>
    ''' <returns> boolean</returns>
    Public Function AddNewGRClient(ByVal RClient As GRClient, ByVal GCommit As Boolean) As Boolean
        Dim OK As Boolean
        Dim Req As String

        OK = True
        ' The column list and the VALUES list must stay in the same order, one VBtoSQL literal per
        ' column. Adding a field means adding it at the same position in both lists.
        Req = " INSERT INTO Client (CompanyCode,Code,Name,Surname,Address1,Address2,Address3,Address4,"
        Req = Req & "PostCode,Town,ContractCustomer_Code,ContractCustomer_CompanyCode,ClientType,Country_ListCode,CExternalRef,NPAI)"

        Req = Req & " VALUES (" & RClient.CompanyCode.VBtoSQL
        Req = Req & "," & RClient.Code.VBtoSQL
        Req = Req & "," & RClient.Name.VBtoSQL
        Req = Req & "," & RClient.Surname.VBtoSQL
        Req = Req & "," & RClient.Address1.VBtoSQL
        Req = Req & "," & RClient.Address2.VBtoSQL
        Req = Req & "," & RClient.Address3.VBtoSQL
        Req = Req & "," & RClient.Address4.VBtoSQL
        Req = Req & "," & RClient.PostCode.VBtoSQL
        Req = Req & "," & RClient.Town.VBtoSQL
        Req = Req & "," & RClient.ContractCustomer_Code.VBtoSQL
        Req = Req & "," & RClient.ContractCustomer_CompanyCode.VBtoSQL
        Req = Req & "," & RClient.ClientType.VBtoSQL
        Req = Req & "," & RClient.Country_ListCode.VBtoSQL
        Req = Req & "," & RClient.CExternalRef.VBtoSQL
        ' NPAI is rendered with GGlobal.MDB.BaseType, so its SQL literal can differ between
        ' database kinds, while the string fields above take no argument.
        Req = Req & "," & RClient.NPAI.VBtoSQL(GGlobal.MDB.BaseType)
        Req = Req & ")"

        ' The transaction is opened only after the whole statement string is built, so building
        ' the string can never leave a transaction open.
        If GCommit Then OK = GGlobal.MDB.BeginTransaction
        If OK Then OK = GGlobal.MDB.ExecuteQuery(Req)

        If GCommit Then
            GGlobal.MDB.EndTransaction(OK)
        End If

        If Not OK Then
            GGlobal.GRCI.Error.Class = "GMRClient"
            GGlobal.GRCI.Error.Method = "AddNewGRClient"
            ' Info joins code and name with a dash; for example, Code "C01" and Name "North" give
            ' "C01-North".
            GGlobal.GRCI.Error.Info = RClient.Code.Value & "-" & RClient.Name.Value
        End If
        AddNewGRClient = OK

    End Function

    ''' <summary>
    ''' AddNewGRFamily Function add one report family
    ''' </summary>
    ''' <param name="RFamily"> GRFamily object</param>
    ''' <param name="GCommit"> Boolean</param>
    ''' <returns> boolean</returns>
    Public Function AddNewGRFamily(ByVal RFamily As GRFamily, ByVal GCommit As Boolean) As Boolean
        Dim OK As Boolean
        Dim Req As String

        OK = True
        ' The Family insert has nine columns. Mailing and FamilyChef are the two rendered with the
        ' database type, like NPAI for clients.
        Req = " INSERT INTO Family (CompanyCode,Code,Label,FamilyType_ListCode,FExternalRef,Mailing,"
        Req = Req & "Member_CompanyCode,FamilyChef,FamilyLink_ListCode)"

        Req = Req & " VALUES (" & RFamily.CompanyCode.VBtoSQL
        Req = Req & "," & RFamily.Code.VBtoSQL
        Req = Req & "," & RFamily.Label.VBtoSQL
        Req = Req & "," & RFamily.FamilyType_ListCode.VBtoSQL
        Req = Req & "," & RFamily.FExternalRef.VBtoSQL
        Req = Req & "," & RFamily.Mailing.VBtoSQL(GGlobal.MDB.BaseType)
        Req = Req & "," & RFamily.Member_CompanyCode.VBtoSQL
        Req = Req & "," & RFamily.FamilyChef.VBtoSQL(GGlobal.MDB.BaseType)
        Req = Req & "," & RFamily.FamilyLink_ListCode.VBtoSQL
        Req = Req & ")"

        If GCommit Then OK = GGlobal.MDB.BeginTransaction
        If OK Then OK = GGlobal.MDB.ExecuteQuery(Req)

        If GCommit Then
            GGlobal.MDB.EndTransaction(OK)
        End If

        If Not OK Then
            GGlobal.GRCI.Error.Class = "GMRClient"
            GGlobal.GRCI.Error.Method = "AddNewGRFamily"
            ' For families, Info is company code and family code, for example "01-F7".
            GGlobal.GRCI.Error.Info = RFamily.CompanyCode.Value & "-" & RFamily.Code.Value
        End If
        AddNewGRFamily = OK

    End Function

End Class

''' <summary>
''' Rebuilds the Client table from a caller-supplied SELECT whose result must expose every column
''' name read below.
''' </summary>
Public Class GReport_Client
    ''******************************************************
    ''' <summary>
    ''' Make Function create and fill a RClient Object and fill Client table in Access
    ''' </summary>
    ''' <param name="Req"></param>
    ''' <returns></returns>
    ''' <remarks>Return a boolean</remarks>
    Function Make(ByVal Req As String) As Boolean
        Dim OK, RExist As Boolean
        Dim RSClient As GBasic.GMDBResultSet
        Dim GRClient As GRClient

        OK = False
        RExist = False

        ' The delete runs without its own transaction, and every insert below also passes False.
        ' This method therefore wraps neither the delete nor the inserts in a transaction. If the
        ' delete fails, control jumps to ProcEnd with Make unassigned, so the function returns
        ' False.
        RExist = GGlobal.MRClient.DeleteAllGRClient(False)
        If Not RExist Then GoTo ProcEnd
        RSClient = Nothing
        ' One GRClient instance serves every row. All sixteen fields are overwritten from the
        ' current row before each AddNew, so no value carries over from the previous row.
        GRClient = New GRClient
        ' The source is read through GGC, while GMRClient above writes through GGlobal.MDB.
        OK = GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResultNoNbr(Req, RSClient)
        If OK Then
            While Not RSClient.EOF

                GRClient.CompanyCode.SQLToVB(RSClient.rdoColumns("CompanyCode").Value)
                GRClient.Code.SQLToVB(RSClient.rdoColumns("Code").Value)
                GRClient.Name.SQLToVB(RSClient.rdoColumns("Name").Value)
                GRClient.Surname.SQLToVB(RSClient.rdoColumns("Surname").Value)
                GRClient.Address1.SQLToVB(RSClient.rdoColumns("Address1").Value)
                GRClient.Address2.SQLToVB(RSClient.rdoColumns("Address2").Value)
                GRClient.Address3.SQLToVB(RSClient.rdoColumns("Address3").Value)
                GRClient.Address4.SQLToVB(RSClient.rdoColumns("Address4").Value)
                GRClient.PostCode.SQLToVB(RSClient.rdoColumns("PostCode").Value)
                GRClient.Town.SQLToVB(RSClient.rdoColumns("Town").Value)
                GRClient.ContractCustomer_Code.SQLToVB(RSClient.rdoColumns("ContractCustomer_Code").Value)
                GRClient.ContractCustomer_CompanyCode.SQLToVB(RSClient.rdoColumns("ContractCustomer_CompanyCode").Value)
                GRClient.ClientType.SQLToVB(RSClient.rdoColumns("ClientType").Value)
                GRClient.Country_ListCode.SQLToVB(RSClient.rdoColumns("Country_ListCode").Value)
                GRClient.CExternalRef.SQLToVB(RSClient.rdoColumns("CExternalRef").Value)
                GRClient.NPAI.SQLToVB(RSClient.rdoColumns("NPAI").Value)


                ' On the first failed insert, the result set is closed and False is returned at
                ' once. Rows already inserted stay in the Client table, because no transaction
                ' spans the loop.
                OK = GRClient.AddNew(False)
                If Not (OK) Then
                    RSClient.Close()
                    Make = False
                    Exit Function
                End If
                RSClient.MoveNext()
            End While
        End If
        ' This point is reached after a failed query, where RSClient may still be Nothing, or
        ' after the loop has finished. The Nothing check prevents closing a result set that was
        ' never set.
        If Not RSClient Is Nothing Then
            RSClient.Close()
        End If

        ' An empty source query returns True and leaves the Client table empty. Otherwise the
        ' result is the last AddNew result, which is True here, because any failure has already
        ' exited.
        Make = OK
' ProcEnd is the target of the failed-delete jump. The normal path also falls through it to the
' end of the function.
ProcEnd:
    End Function

End Class

''' <summary>
''' Same procedure as GReport_Client, rebuilding the Family table from a caller-supplied SELECT with
''' nine columns per row.
''' </summary>
Public Class GReportFamily
    '********************************************************
    ''' <summary>
    ''' Make Function create and fill a RFamily Object and fill Family table in Access
    ''' </summary>
    ''' <param name="Req"></param>
    ''' <returns></returns>
    ''' <remarks>Return a boolean</remarks>
    Function Make(ByVal Req As String) As Boolean
        Dim OK, RExist As Boolean
        Dim RSFamily As GBasic.GMDBResultSet
        Dim GRFamily As GRFamily

        OK = False
        RExist = False

        RExist = GGlobal.MRClient.DeleteAllGRFamily(False)
        If Not RExist Then GoTo ProcEnd
        ' Setting RSFamily to Nothing first lets the check after the loop tell whether the query
        ' ever produced a result set.
        RSFamily = Nothing
        GRFamily = New GRFamily
        OK = GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResultNoNbr(Req, RSFamily)
        If OK Then
            While Not RSFamily.EOF

                GRFamily.CompanyCode.SQLToVB(RSFamily.rdoColumns("CompanyCode").Value)
                GRFamily.Code.SQLToVB(RSFamily.rdoColumns("Code").Value)
                GRFamily.Label.SQLToVB(RSFamily.rdoColumns("Label").Value)
                GRFamily.FamilyType_ListCode.SQLToVB(RSFamily.rdoColumns("FamilyType_ListCode").Value)
                GRFamily.FExternalRef.SQLToVB(RSFamily.rdoColumns("FExternalRef").Value)
                GRFamily.Mailing.SQLToVB(RSFamily.rdoColumns("Mailing").Value)
                GRFamily.Member_CompanyCode.SQLToVB(RSFamily.rdoColumns("Member_CompanyCode").Value)
                GRFamily.FamilyChef.SQLToVB(RSFamily.rdoColumns("FamilyChef").Value)
                GRFamily.FamilyLink_ListCode.SQLToVB(RSFamily.rdoColumns("FamilyLink_ListCode").Value)


                ' A failed insert closes the result set and returns False immediately. Families
                ' inserted before the failure remain in the table.
                OK = GRFamily.AddNew(False)
                If Not (OK) Then
                    RSFamily.Close()
                    Make = False
                    Exit Function
                End If
                RSFamily.MoveNext()
            End While
        End If
        If Not RSFamily Is Nothing Then
            RSFamily.Close()
        End If

        ' An empty result gives True, as in GReport_Client.Make.
        Make = OK

ProcEnd:
    End Function

End Class
''' <summary>
'''  GCLientFollowup is the GCLientFollowup Class 
''' </summary>
<System.Runtime.InteropServices.ProgId("GRClientFollowup_NET.GRClientFollowup")> _
Public Class GRClientFollowup
    'local variable(s) to hold property value(s)
    ''' <summary> Company Code </summary>
    Private mvarCompanyCode As GBasic.GBString 'local copy
    ''' <summary> order or sale code  </summary>
    Private mvarCode As GBasic.GBString 'local copy
    ''' <summary> order or sale client code  </summary>
    Private mvarClientCode As GBasic.GBString 'local copy
    ''' <summary> order or sale client name  </summary>
    Private mvarClientName As GBasic.GBString 'local copy
    ''' <summary> order or sale date  </summary>
    Private mvarODate As GBasic.GBDate 'local copy
    ''' <summary> order or sale amount  </summary>
    Private mvarAmount As GBasic.GBDouble 'local copy
    ''' <summary> order or sale comment  </summary>
    Private mvarComment As GBasic.GBString 'local copy
    ''' <summary> order or sale external ref  </summary>
    Private mvarExternalRef As GBasic.GBString 'local copy
    ''' <summary> order or sale Status  </summary>
    Private mvarStatus As Byte 'local copy
    ''' <summary> order(0) or sale(1) </summary>
    Private mvarOType As GDeclaration.EOperationOrderType 'local copy

    Public Property CompanyCode() As GBasic.GBString
        Get
            CompanyCode = mvarCompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            'used when assigning a value to the property, on the left side of an
            'assignment.
            mvarCompanyCode = Value
        End Set
    End Property
    Public Property Code() As GBasic.GBString
        Get
            Code = mvarCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            'used when assigning a value to the property, on the left side of an
            'assignment.
            mvarCode = Value
        End Set
    End Property
    Public Property ClientCode() As GBasic.GBString
        Get
            ClientCode = mvarClientCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            'used when assigning a value to the property, on the left side of an
            'assignment.
            mvarClientCode = Value
        End Set
    End Property
    Public Property ClientName() As GBasic.GBString
        Get
            ClientName = mvarClientName
        End Get
        Set(ByVal Value As GBasic.GBString)
            'used when assigning a value to the property, on the left side of an
            'assignment.
            mvarClientName = Value
        End Set
    End Property
    Public Property ODate() As GBasic.GBDate
        Get
            ODate = mvarODate
        End Get
        Set(ByVal Value As GBasic.GBDate)
            'used when assigning a value to the property, on the left side of an
            'assignment.
            mvarODate = Value
        End Set
    End Property
    Public Property Amount() As GBasic.GBDouble
        Get
            Amount = mvarAmount
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            'used when assigning a value to the property, on the left side of an
            'assignment.
            mvarAmount = Value
        End Set
    End Property
    Public Property Comment() As GBasic.GBString
        Get
            Comment = mvarComment
        End Get
        Set(ByVal Value As GBasic.GBString)
            'used when assigning a value to the property, on the left side of an
            'assignment.
            mvarComment = Value
        End Set
    End Property
    Public Property ExternalRef() As GBasic.GBString
        Get
            ExternalRef = mvarExternalRef
        End Get
        Set(ByVal Value As GBasic.GBString)
            'used when assigning a value to the property, on the left side of an
            'assignment.
            mvarExternalRef = Value
        End Set
    End Property
    ''' <summary>
    ''' Status is a plain Byte. Make assigns the InternalStatus column to it directly, relying on
    ''' Option Strict Off for the implicit conversion.
    ''' </summary>
    Public Property Status() As Byte
        Get
            Status = mvarStatus
        End Get
        Set(ByVal Value As Byte)
            'used when assigning a value to the property, on the left side of an
            'assignment.
            mvarStatus = Value
        End Set
    End Property
    ''' <summary> Order(0) or Sale(1)</summary>
    Public Property OType() As Byte
        Get
            ' The enum is exposed as a Byte. The setter converts with CType and does no range
            ' check, so any byte value is stored.
            OType = CByte(mvarOType)
        End Get
        Set(ByVal Value As Byte)
            'used when assigning a value to the property, on the left side of an
            'assignment.
            mvarOType = CType(Value, GDeclaration.EOperationOrderType)
        End Set
    End Property

    ''' <summary>
    ''' AddNew Function add one report order or sale as report client followup
    ''' </summary>
    ''' <param name="GCommit">Boolean</param>
    ''' <returns>boolean</returns>
    Function AddNew(ByRef GCommit As Boolean) As Boolean
        ' The current object is passed as itself, so the insert uses whatever property values are
        ' set at the moment of the call. Make therefore refills every field before each call.
        AddNew = GGlobal.MRClientFollowup.AddNewGRClientFollowup(Me, GCommit)
    End Function


    ''' <summary>
    ''' Runs from New only after every field object has been created. It sets empty strings, a null
    ''' date and amount, and the order type. Status is not set here and keeps the Byte default of 0.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        'used to initialize values
        mvarCompanyCode.Value = ""
        mvarCode.Value = ""
        mvarClientCode.Value = ""
        mvarClientName.Value = ""
        mvarODate.SetDateTimeNull()
        mvarAmount.SetNull()
        mvarComment.Value = ""
        mvarExternalRef.Value = ""
        mvarOType = GDeclaration.EOperationOrderType.EOOTOrder
    End Sub
    Public Sub New()
        MyBase.New()
        mvarCompanyCode = New GBasic.GBString
        mvarCode = New GBasic.GBString
        mvarClientCode = New GBasic.GBString
        mvarClientName = New GBasic.GBString
        mvarODate = New GBasic.GBDate
        mvarAmount = New GBasic.GBDouble
        mvarComment = New GBasic.GBString
        mvarExternalRef = New GBasic.GBString
        Class_Initialize_Renamed()
    End Sub
End Class
''' <summary>
''' Make fills the follow-up table for one client and computes two balances. Edit configures the
''' report engine using those balances, so Make must run first on the same instance.
''' </summary>
Public Class GReportClientFollowup
    ''' <summary>
    ''' Each value is both a message index in the client follow-up domain of MMessage and, minus
    ''' one, a formula slot used in Edit.
    ''' </summary>
    Private Enum EClientFollowup As Integer
        ECFEdit = 0
        ECFTitle = 1
        ECFFHDate = 2
        ECFFHLabel = 3
        ECFFHDebit = 4
        ECFFHCredit = 5
        ECFFTotal = 6
        ECFFGeneralSolde = 7
        ECFFEditEncashSolde = 8
    End Enum
    Const NBSPACE As Short = 13
    ''' <summary>
    ''' These hold the two balances formatted by Make. Edit reads them, so they are meaningful only
    ''' after Make has run on this instance.
    ''' </summary>
    Private TotalSolde As String
    Private TotalSolde2 As String

    ''' <summary>
    ''' Make Function create and fill a ClientFollowup GRClientFollowup object with order and sale list client 
    ''' </summary>
    ''' <param name="ClientCode">GBString</param>
    ''' <returns>Boolean</returns>
    Function Make(ByRef ClientCode As GBString) As Boolean
        Dim GRClientFollowup As New GRClientFollowup
        Dim RSO As GBasic.GMDBResultSet
        Dim RSSs As GBasic.GMDBResultSet
        Dim GClient As New GGCLient.GClient
        Dim Req As String
        Dim WorkTable As GGCLient.GDeclaration.EOrderWorkTable
        Dim PWorktable As GGCLient.GDeclaration.EPaymentOrderWorkTable
        Dim OK As Boolean
        Dim HaveOrder As Boolean
        Dim HaveSale As Boolean
        Dim InsertFailed As Boolean
        Dim I As Short
        Dim Debit As Double
        Dim Credit As Double
        Dim Total As Double
        Dim TotalPayment As Double
        Dim Solde As Double
        Dim SoldeEncash As Double

        RSO = Nothing
        RSSs = Nothing
        Total = 0
        TotalPayment = 0
        Solde = 0
        Debit = 0
        Credit = 0
        SoldeEncash = 0
        OK = True
        HaveOrder = False
        HaveSale = False
        InsertFailed = False

        ' The table is emptied in its own committed transaction, and each insert later commits on
        ' its own. A failure part-way through leaves the rows inserted before it in place.
        OK = GGlobal.MRClientFollowup.DeleteAllGRClientFollowup(True)
        If Not OK Then
            Make = OK
            Exit Function
        End If

        For I = 0 To 2 Step 2
            Req = "SELECT CompanyCode,Code,Client_Code,OrderDate,TotalAmount,Comment,"
            Req = Req & "ExternalRef,InternalStatus"
            If I = 0 Then WorkTable = GGCLient.GDeclaration.EOrderWorkTable.EOWTCurrent
            If I = 2 Then WorkTable = GGCLient.GDeclaration.EOrderWorkTable.EOWTHistorical
            Req = Req & " FROM " & GGCLientGGCGlobal_definst.GGC.GetOrderTableName(WorkTable)
            ' VBtoSQLEgal supplies the comparison and the literal that follow the column name,
            ' restricting the rows to the given client.
            Req = Req & " WHERE Client_Code" & ClientCode.VBtoSQLEgal
            ' The result set from the previous pass is closed before the next query reuses the
            ' variable.
            If Not (RSO Is Nothing) Then
                RSO.Close()
                RSO = Nothing
            End If
            OK = GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResultNoNbr(Req, RSO)
            If OK Then
                If Not (RSO.EOF) Then
                    HaveOrder = True
                    ' The loop ends at EOF or when OK is False. OK is reassigned by AddNew further
                    ' down, so a failed FindClient does not end the loop; it only leaves
                    ' ClientName as it was before, either empty or from an earlier row.
                    While RSO.EOF = False And OK
                        GRClientFollowup.CompanyCode.SQLToVB(RSO.rdoColumns("CompanyCode").Value)
                        GRClientFollowup.ClientCode.SQLToVB(RSO.rdoColumns("Client_Code").Value)
                        ' The lookup uses the ClientCode parameter, not the row's Client_Code
                        ' column, so it fetches the same client on every row.
                        OK = GGCLientGGCGlobal_definst.GGC.FindClient(GGCLientGGCGlobal_definst.GGC.CompanyCode, ClientCode, GClient)
                        If OK Then GRClientFollowup.ClientName.SQLToVB(GClient.Name.Value & " " & GClient.SurName.Value)
                        GRClientFollowup.Code.SQLToVB(RSO.rdoColumns("Code").Value)
                        GRClientFollowup.OType = GDeclaration.EOperationOrderType.EOOTOrder
                        ' Date and amount are assigned through Value directly rather than through
                        ' SQLToVB like the text columns.
                        GRClientFollowup.ODate.Value = RSO.rdoColumns("OrderDate").Value
                        GRClientFollowup.Amount.Value = RSO.rdoColumns("TotalAmount").Value
                        GRClientFollowup.Comment.SQLToVB(RSO.rdoColumns("Comment").Value)
                        GRClientFollowup.ExternalRef.SQLToVB(RSO.rdoColumns("ExternalRef").Value)
                        GRClientFollowup.Status = RSO.rdoColumns("InternalStatus").Value
                        ' Total counts orders from both tables, while Debit counts only historical
                        ' orders.
                        Total = Total + GRClientFollowup.Amount.Value
                        If I = 2 Then
                            Debit = Debit + GRClientFollowup.Amount.Value
                        End If
                        OK = GRClientFollowup.AddNew(True)
                        ' When an insert fails, the row is not advanced, InsertFailed is set, and
                        ' OK False ends this loop. The next pass and the payment loops still run,
                        ' because OK is reassigned by the next query.
                        If OK Then RSO.MoveNext() Else InsertFailed = True
                    End While
                End If
            End If
        Next I

        ' Payments follow the same two passes as orders, current and then historical, using the
        ' payment table names.
        For I = 0 To 2 Step 2
            Req = "SELECT CompanyCode,Code,Client_Code,PaymentDate,CurrencyAmount,"
            Req = Req & "Comment,ExternalRef,InternalStatus"
            If I = 0 Then PWorktable = GGCLient.GDeclaration.EPaymentOrderWorkTable.EPOWTCurrent
            If I = 2 Then PWorktable = GGCLient.GDeclaration.EPaymentOrderWorkTable.EPOWTHistorical
            Req = Req & " FROM " & GGCLientGGCGlobal_definst.GGC.GetPaymentTableName(PWorktable)
            Req = Req & " WHERE Client_Code" & ClientCode.VBtoSQLEgal
            If Not (RSSs Is Nothing) Then
                RSSs.Close()
                RSSs = Nothing
            End If
            OK = GGCLientGGCGlobal_definst.GGC.ExecuteQueryWithResultNoNbr(Req, RSSs)
            If OK Then
                If Not (RSSs.EOF) Then
                    HaveSale = True
                    While RSSs.EOF = False And OK
                        ' For payments, CompanyCode comes from GGC.CompanyCode rather than from
                        ' the selected CompanyCode column.
                        GRClientFollowup.CompanyCode.SQLToVB(GGCLientGGCGlobal_definst.GGC.CompanyCode)
                        GRClientFollowup.ClientCode.SQLToVB(RSSs.rdoColumns("Client_Code").Value)
                        OK = GGCLientGGCGlobal_definst.GGC.FindClient(GGCLientGGCGlobal_definst.GGC.CompanyCode, ClientCode, GClient)
                        If OK Then GRClientFollowup.ClientName.SQLToVB(GClient.Name.Value & " " & GClient.SurName.Value)
                        GRClientFollowup.Code.SQLToVB(RSSs.rdoColumns("Code").Value)
                        GRClientFollowup.OType = GDeclaration.EOperationOrderType.EOOTPayment
                        GRClientFollowup.ODate.Value = RSSs.rdoColumns("PaymentDate").Value
                        GRClientFollowup.Amount.Value = RSSs.rdoColumns("CurrencyAmount").Value
                        GRClientFollowup.Comment.SQLToVB(RSSs.rdoColumns("Comment").Value)
                        GRClientFollowup.ExternalRef.SQLToVB(RSSs.rdoColumns("ExternalRef").Value)
                        GRClientFollowup.Status = RSSs.rdoColumns("InternalStatus").Value
                        ' TotalPayment sums every payment, while Credit sums only those from the
                        ' historical table.
                        TotalPayment = TotalPayment + GRClientFollowup.Amount.Value
                        If I = 2 Then
                            Credit = Credit + GRClientFollowup.Amount.Value
                        End If
                        OK = GRClientFollowup.AddNew(True)
                        If OK Then RSSs.MoveNext() Else InsertFailed = True
                    End While
                End If
            End If
        Next I
        ' The result is True when at least one order or payment row was found and every
        ' insert above succeeded. A client with no rows gives False, but the follow-up
        ' table has already been emptied.
        OK = (HaveOrder Or HaveSale) And Not InsertFailed

        ' With the numbers from the order loop (Total 140, Debit 40) and payments of 90 with 30
        ' historical, Solde is 90 - 140 = -50 and SoldeEncash is 30 - 40 = -10. Both balances are
        ' computed and stored even when the result is False.
        Solde = TotalPayment - Total
        SoldeEncash = Credit - Debit
        TotalSolde = GDataGDGlobal_definst.GD.MainCurrency.FormatCurrency(Solde, True)
        TotalSolde2 = GDataGDGlobal_definst.GD.MainCurrency.FormatCurrency(SoldeEncash, True)
        ' The last result set held by each variable is closed here.
        If Not RSSs Is Nothing Then
            RSSs.Close()
        End If
        If Not (RSO Is Nothing) Then
            RSO.Close()
        End If
        Make = OK
    End Function

    ''' <summary>
    ''' Edit Function execute report as report client followup
    ''' </summary>
    ''' <param name="ClientCode">GBString</param>
    ''' <param name="dest">GReportViewer.DestinationEnum </param>
    Sub Edit(ByRef ClientCode As GBString, ByRef dest As GReportViewer.DestinationEnum)
        Dim RC As New GData.GCompany
        Dim GClient As New GGCLient.GClient
        Dim Param As String
        Dim X As String
        Dim Ok As Boolean


        Param = ""
        Ok = True
        ' The report engine is reset before any report file, parameter or formula is set for this
        ' run.
        GGlobal.GRCI.CR.Reset()
        ' The report file name comes from section ClientFollowup, key Report, with "" as the
        ' default. The Ok returned by this call and the next is overwritten without being tested.
        Ok = GGlobal.Config.ReadString("ClientFollowup", "Report", "", Param, False)
        Ok = GDataGDGlobal_definst.GD.FindCompany(GGCLientGGCGlobal_definst.GGC.CompanyCode, RC)
        ' Slot 0 is assigned again further down, after SubreportToChange is set to DetailClient.
        GGlobal.GRCI.CR.FFormulas(0) = "FRHNow='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDOrderList, 0)) & " " & Now & " - " & GBasicGBGlobal_definst.GB.VBtoCR(GBasicGBGlobal_definst.GB.ActiveSeasonLabel) & "'"
        GGlobal.GRCI.CR.ReportFileName = GBasicGBGlobal_definst.GB.G7Path & "\" & Param
        GGlobal.GRCI.CR.WindowTitle = GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDClientFollowup, EClientFollowup.ECFTitle)
        GGlobal.GRCI.CR.ReportTitle = GGlobal.GRCI.CR.WindowTitle
        ' A Nothing ClientCode ends the method here, after the reset and partial setup, without
        ' reaching InitCR or Action.
        If Not ClientCode Is Nothing Then
            ' Each parameter string has the form name;value;TRUE.
            GGlobal.GRCI.CR.ParameterFields(0) = "PClientCode;" & ClientCode.Value & ";TRUE"
            GGlobal.GRCI.CR.ParameterFields(1) = "PCompanyCode;" & GGCLientGGCGlobal_definst.GGC.CompanyCode.Value & ";TRUE"
        Else
            Exit Sub
        End If
        ' Slot = enum value minus one. ECFFHDate (2) fills slot 1, and so on up to
        ' ECFFEditEncashSolde (8) in slot 7. Each caption is the message with the same enum value
        ' as its index.
        GGlobal.GRCI.CR.FFormulas(EClientFollowup.ECFFHDate - 1) = "FHDate='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDClientFollowup, EClientFollowup.ECFFHDate)) & "'"
        GGlobal.GRCI.CR.FFormulas(EClientFollowup.ECFFHLabel - 1) = "FHLabel='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDClientFollowup, EClientFollowup.ECFFHLabel)) & "'"
        GGlobal.GRCI.CR.FFormulas(EClientFollowup.ECFFHDebit - 1) = "FHDebit='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDClientFollowup, EClientFollowup.ECFFHDebit)) & "'"
        GGlobal.GRCI.CR.FFormulas(EClientFollowup.ECFFHCredit - 1) = "FHCredit='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDClientFollowup, EClientFollowup.ECFFHCredit)) & "'"
        GGlobal.GRCI.CR.FFormulas(EClientFollowup.ECFFTotal - 1) = "FTotal='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDClientFollowup, EClientFollowup.ECFFTotal)) & "'"
        GGlobal.GRCI.CR.FFormulas(EClientFollowup.ECFFGeneralSolde - 1) = "FGeneralSolde='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDClientFollowup, EClientFollowup.ECFFGeneralSolde)) & "'"
        GGlobal.GRCI.CR.FFormulas(EClientFollowup.ECFFEditEncashSolde - 1) = "FEditEncashSolde='" & GBasicGBGlobal_definst.GB.VBtoCR(GGlobal.MMessage.FindMessage(EGGCDomain.EGGCDClientFollowup, EClientFollowup.ECFFEditEncashSolde)) & "'"

        ' Slots 8 and 9 carry the balances formatted by Make, just after the captions.
        GGlobal.GRCI.CR.FFormulas(EClientFollowup.ECFFEditEncashSolde) = "FSolde='" & GBasicGBGlobal_definst.GB.VBtoCR(TotalSolde) & "'"
        GGlobal.GRCI.CR.FFormulas(EClientFollowup.ECFFEditEncashSolde + 1) = "FSolde2='" & GBasicGBGlobal_definst.GB.VBtoCR(TotalSolde2) & "'"

        ' Slots 10 to 12 pass the currency format, the currency code with any spacing, and the
        ' side where the symbol is placed.
        GGlobal.GRCI.CR.FFormulas(EClientFollowup.ECFFEditEncashSolde + 2) = "FFormat='" & GDataGDGlobal_definst.GD.MainCurrency.CFormat.VBtoCR & "'"
        X = GDataGDGlobal_definst.GD.MainCurrency.CodeAlpha.VBtoCR
        ' With WithBlank set, a code of "EUR" becomes "EUR " when the symbol comes first and "
        ' EUR" otherwise. Without WithBlank, the code is used as it is.
        If GDataGDGlobal_definst.GD.MainCurrency.WithBlank.Value Then
            If GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value Then
                X = X & " "
            Else
                X = " " & X
            End If
        End If
        GGlobal.GRCI.CR.FFormulas(EClientFollowup.ECFFEditEncashSolde + 3) = "FCodeAlpha='" & X & "'"
        If GDataGDGlobal_definst.GD.MainCurrency.SymbolFirst.Value Then
            GGlobal.GRCI.CR.FFormulas(EClientFollowup.ECFFEditEncashSolde + 4) = "FSymbolPlace='" & "Before" & "'"
        Else
            GGlobal.GRCI.CR.FFormulas(EClientFollowup.ECFFEditEncashSolde + 4) = "FSymbolPlace='" & "After" & "'"
        End If

        ' Formula slot 0 and Connect are both assigned while SubreportToChange names DetailClient.
        ' The property is cleared again right after them.
        GGlobal.GRCI.CR.SubreportToChange = "DetailClient"
        GGlobal.GRCI.CR.FFormulas(0) = "FRHCompany='" & RC.Name.VBtoCR & " (" & GBasicGBGlobal_definst.GB.VBtoCR(RC.Code.Value) & ")'"
        ' The connection string combines GGC's DSN with the user name and password held on GB.
        GGlobal.GRCI.CR.Connect = "DSN=" & GGCLientGGCGlobal_definst.GGC.DSN & ";UID=" & GBasicGBGlobal_definst.GB.UserName & ";" & "PWD=" & GBasicGBGlobal_definst.GB.Password & ";"
        GGlobal.GRCI.CR.SubreportToChange = ""

        ' InitCR runs after every property above is set. Destination and then Action are assigned
        ' last.
        GGlobal.GRCI.InitCR()
        GGlobal.GRCI.CR.WindowState = System.Windows.Forms.FormWindowState.Maximized
        GGlobal.GRCI.CR.Destination = dest
        GGlobal.GRCI.CR.Action = 1
    End Sub

End Class
