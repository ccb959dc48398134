''' <summary>
''' Maps rows of the ContractorCatalogue table, keyed by CompanyCode, ContractorId and CatalogId, to
''' objects whose fields are GBasic wrappers that turn values into SQL literals and back. AddNew and
''' Update build their statement from those wrappers. They run it either in their own transaction or
''' inside one the caller already holds. The shared lookups build a SELECT and fill instances from
''' the current row through InitWithResult, one instance per row in GetAllContractors.
''' </summary>
Public Class GContractorCatalogue
    Public CompanyCode As New GBasic.GBString
    Public ContractorId As New GBasic.GBString
    Public CatalogId As New GBasic.GBString
    Public Name As New GBasic.GBString
    Public CatalogVersion As New GBasic.GBString
    Public SaleEnabled As New GBasic.GBBoolean

    ''' <summary>
    ''' Sets all six fields, whereas the parameterless constructor leaves them for InitWithResult to
    ''' fill from a row.
    ''' </summary>
    Public Sub New(Company_Code As String, Contractor_Id As String, Catalog_Id As String, Name As String, Sale_Enabled As Boolean, CatalogVersion As String)
        CompanyCode.Value = Company_Code
        ContractorId.Value = Contractor_Id
        CatalogId.Value = Catalog_Id
        Me.Name.Value = Name
        SaleEnabled.Value = Sale_Enabled
        Me.CatalogVersion.Value = CatalogVersion
    End Sub

    Public Sub New()
    End Sub

    ''' <summary>
    ''' With Gcommit True the insert gets its own transaction. With False it runs in whatever
    ''' transaction the caller opened, and the caller must end it. GoodTransaction starts True so
    ''' the query still runs when no transaction is begun here.
    ''' </summary>
    Public Function AddNew(Gcommit As Boolean) As Boolean
        Dim MyRequest As String
        Dim GoodTransaction As Boolean

        GoodTransaction = True

        MyRequest = "INSERT INTO ContractorCatalogue(CompanyCode, ContractorId, CatalogId, Name, SaleEnabled, CatalogVersion) "
        MyRequest = MyRequest & "VALUES (" & CompanyCode.VBtoSQL()
        MyRequest = MyRequest & "," & ContractorId.VBtoSQL()
        MyRequest = MyRequest & "," & CatalogId.VBtoSQL()
        MyRequest = MyRequest & "," & Name.VBtoSQL()
        MyRequest = MyRequest & "," & SaleEnabled.VBtoSQL(GGlobal.MDB.BaseType)
        MyRequest = MyRequest & "," & CatalogVersion.VBtoSQL()
        MyRequest = MyRequest & ")"

        If Gcommit Then
            GoodTransaction = GGlobal.MDB.BeginTransaction
        End If

        If GoodTransaction Then
            GoodTransaction = GGlobal.MDB.ExecuteQuery(MyRequest)
        End If

        If Gcommit Then GGlobal.MDB.EndTransaction(GoodTransaction)

        Return GoodTransaction
    End Function
    ''' <summary>
    ''' Only Name, CatalogVersion and SaleEnabled change. The three key fields select the row, so a
    ''' key cannot be altered through this method. Gcommit works as in AddNew.
    ''' </summary>
    Public Function Update(Gcommit As Boolean) As Boolean
        Dim MyRequest As String
        Dim GoodTransaction As Boolean

        GoodTransaction = True

        MyRequest = "UPDATE ContractorCatalogue SET Name=" & Name.VBtoSQL
        MyRequest = MyRequest & ", CatalogVersion=" & CatalogVersion.VBtoSQL
        MyRequest = MyRequest & ", SaleEnabled=" & SaleEnabled.VBtoSQL(GGlobal.MDB.BaseType)

        ' VBtoSQLEgal supplies the comparison that follows each column name.
        MyRequest = MyRequest & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
        MyRequest = MyRequest & " AND ContractorId" & ContractorId.VBtoSQLEgal
        MyRequest = MyRequest & " AND CatalogID" & CatalogId.VBtoSQLEgal

        If Gcommit Then
            GoodTransaction = GGlobal.MDB.BeginTransaction
        End If

        If GoodTransaction Then
            GoodTransaction = GGlobal.MDB.ExecuteQuery(MyRequest)
        End If

        If Gcommit Then GGlobal.MDB.EndTransaction(GoodTransaction)

        Return GoodTransaction
    End Function
    ''' <summary>
    ''' Returns Nothing both when the query fails and when no row matches; otherwise it returns the
    ''' first row.
    ''' </summary>
    Public Shared Function GetContractor(CompanyCode As GBasic.GBString, ContId As GBasic.GBString, CatId As GBasic.GBString) As GContractorCatalogue
        Dim MyResult As GBasic.GMDBResultSet = Nothing
        Dim MyRequest As String

        MyRequest = "SELECT * FROM ContractorCatalogue WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
        MyRequest = MyRequest & " AND ContractorId" & ContId.VBtoSQLEgal
        MyRequest = MyRequest & " AND CatalogId" & CatId.VBtoSQLEgal

        If Not GGlobal.MDB.ExecuteQueryWithResultNoNbr(MyRequest, MyResult) Then
            Return Nothing
        Else
            If MyResult.EOF Then Return Nothing

            Dim contractor = New GContractorCatalogue
            InitWithResult(MyResult, contractor)

            Return contractor
        End If
    End Function

    ''' <summary>
    ''' Ignores ContractorId. When several contractors share the catalogue within a company, the row
    ''' returned is whichever the database yields first, since the query has no ORDER BY.
    ''' </summary>
    Public Shared Function GetContractor(CompanyCode As GBasic.GBString, CatId As GBasic.GBString) As GContractorCatalogue
        Dim MyResult As GBasic.GMDBResultSet = Nothing
        Dim MyRequest As String

        MyRequest = "SELECT * FROM ContractorCatalogue WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
        MyRequest = MyRequest & " AND CatalogId" & CatId.VBtoSQLEgal

        If Not GGlobal.MDB.ExecuteQueryWithResultNoNbr(MyRequest, MyResult) Then
            Return Nothing
        Else
            If MyResult.EOF Then Return Nothing

            Dim contractor = New GContractorCatalogue
            InitWithResult(MyResult, contractor)

            Return contractor
        End If
    End Function

    ''' <summary>
    ''' Reads only the result set's current row and does not advance it; the caller moves to the
    ''' next row.
    ''' </summary>
    Private Shared Sub InitWithResult(Result As GBasic.GMDBResultSet, ByRef Contractor As GContractorCatalogue)
        With Contractor
            .CompanyCode.SQLToVB(Result.rdoColumns.Item("CompanyCode").Value)
            .ContractorId.SQLToVB(Result.rdoColumns.Item("ContractorId").Value)
            .CatalogId.SQLToVB(Result.rdoColumns.Item("CatalogId").Value)
            .Name.SQLToVB(Result.rdoColumns.Item("Name").Value)
            .SaleEnabled.SQLToVB(Result.rdoColumns.Item("SaleEnabled").Value)
            .CatalogVersion.SQLToVB(Result.rdoColumns.Item("CatalogVersion").Value)
        End With
    End Sub

    Public Shared Function GetAllContractors(CompanyCode As GBasic.GBString) As List(Of GContractorCatalogue)
        Dim MyResult As GBasic.GMDBResultSet = Nothing
        Dim MyRequest As String

        MyRequest = "SELECT * FROM ContractorCatalogue WHERE CompanyCode" + CompanyCode.VBtoSQLEgal

        ' A failed query returns Nothing, whereas a query with no rows returns an empty list, so
        ' callers can tell the two apart.
        If Not GGlobal.MDB.ExecuteQueryWithResultNoNbr(MyRequest, MyResult) Then
            Return Nothing
        Else
            Dim contractors = New List(Of GContractorCatalogue)

            While Not MyResult.EOF
                Dim contractor = New GContractorCatalogue()
                InitWithResult(MyResult, contractor)

                contractors.Add(contractor)
                ' MoveNext must follow each read, or the loop would never reach EOF.
                MyResult.MoveNext()
            End While

            Return contractors
        End If
    End Function
End Class
