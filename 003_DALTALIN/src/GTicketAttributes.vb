' Stores ticket attributes per catalogue and product in the TicketAttributes table. An empty
' ConsumerId or PriceCatId is written as the literal 'Any' and read back as empty. AddNew inserts
' one row in its own transaction, and DeleteAll clears a whole catalogue. Find fills this instance
' from the first row matching its keys, and GetAllAttributes returns every matching row. Lookups
' treat 'Any' rows as wildcards, so a specific consumer or price category also matches rows stored
' as 'Any'.
Imports GData

Public Class GTicketAttributes

    Public CatalogId As New GBasic.GBString
    Public ProductId As New GBasic.GBString
    Public ConsumerId As New GBasic.GBString
    Public PriceCatId As New GBasic.GBString
    Public Key As New GBasic.GBString
    Public AttributeTypeId As New GBasic.GBString
    Public StrValue As New GBasic.GBString
    Public type As GDeclaration.EMoreInfoType

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Sets only the lookup keys that Find needs; AttributeTypeId, StrValue and type stay unset
    ''' until Find fills them.
    ''' </summary>
    Public Sub New(CatalId As String, ProdId As String, PKey As String, ConsId As String, PriCatId As String)
        CatalogId.Value = CatalId
        ProductId.Value = ProdId
        Key.Value = PKey
        ConsumerId.Value = ConsId
        PriceCatId.Value = PriCatId
    End Sub

    Public Function AddNew() As Boolean
        Dim MyRequest As String
        Dim GoodTransaction As Boolean

        MyRequest = "INSERT INTO TicketAttributes (CatalogId, ProductId, ConsumerId, PriceCatId, "
        MyRequest += " PKey, AttributeTypeId, StrValue, PType) VALUES (" & CatalogId.VBtoSQL()
        MyRequest += "," & ProductId.VBtoSQL()
        ' An empty value is stored as 'Any', so the row acts as a wildcard for every consumer in
        ' Find and GetAllAttributes. PriceCatId is handled the same way below.
        If String.IsNullOrEmpty(ConsumerId.Value) Then
            MyRequest += ",'Any'"
        Else
            MyRequest += "," & ConsumerId.VBtoSQL()
        End If
        If String.IsNullOrEmpty(PriceCatId.Value) Then
            MyRequest += ",'Any'"
        Else
            MyRequest += "," & PriceCatId.VBtoSQL()
        End If
        MyRequest += "," & Key.VBtoSQL()
        MyRequest += "," & AttributeTypeId.VBtoSQL()
        MyRequest += "," & StrValue.VBtoSQL()
        ' The enum is stored as its integer in PType and cast back on read.
        MyRequest += "," & CStr(CInt(type))
        MyRequest += ")"

        GoodTransaction = GGlobal.MDB.BeginTransaction
        If GoodTransaction Then
            GoodTransaction = GGlobal.MDB.ExecuteQuery(MyRequest)
        End If
        GGlobal.MDB.EndTransaction(GoodTransaction)

        Return GoodTransaction
    End Function

    Public Shared Function DeleteAll(CatalogId As String) As Boolean
        Dim MyRequest As String
        Dim GoodTransaction As Boolean

        ' Removes every attribute of the catalogue, across all products, in one transaction.
        MyRequest = "DELETE FROM TicketAttributes WHERE CatalogId" & New GBasic.GBString(CatalogId).VBtoSQLEgal

        GoodTransaction = GGlobal.MDB.BeginTransaction
        If GoodTransaction Then
            GoodTransaction = GGlobal.MDB.ExecuteQuery(MyRequest)
        End If
        GGlobal.MDB.EndTransaction(GoodTransaction)

        Return GoodTransaction
    End Function

    Public Function Find() As Boolean
        Dim MyResult As GBasic.GMDBResultSet = Nothing
        Dim MyRequest As String

        MyRequest = "SELECT * FROM TicketAttributes WHERE CatalogId" & CatalogId.VBtoSQLEgal
        MyRequest &= " AND ProductId" & ProductId.VBtoSQLEgal
        MyRequest &= " AND PKey" & Key.VBtoSQLEgal
        ' An empty value means only 'Any' rows match, while a value such as "C1" matches rows
        ' holding "C1" or 'Any'. When both kinds exist, the row read is whichever comes first,
        ' since there is no ORDER BY.
        If String.IsNullOrEmpty(ConsumerId.Value) Then
            MyRequest &= " AND ConsumerId='Any'"
        Else
            MyRequest &= " AND (ConsumerId" & ConsumerId.VBtoSQLEgal
            MyRequest &= " OR ConsumerId = 'Any')"
        End If
        If String.IsNullOrEmpty(PriceCatId.Value) Then
            MyRequest &= " AND PriceCatId='Any'"
        Else
            MyRequest &= " AND (PriceCatId" & PriceCatId.VBtoSQLEgal
            MyRequest &= " OR PriceCatId = 'Any')"
        End If

        If Not GGlobal.MDB.ExecuteQueryWithResultNoNbr(MyRequest, MyResult) Then
            Return False
        Else
            ' No match returns False and leaves AttributeTypeId, StrValue and type as they were.
            If MyResult.EOF Then
                Return False
            End If

            AttributeTypeId.SQLToVB(MyResult.rdoColumns.Item("AttributeTypeId").Value)
            StrValue.SQLToVB(MyResult.rdoColumns.Item("StrValue").Value)
            type = MyResult.rdoColumns.Item("PType").Value()

            Return True
        End If
    End Function

    Public Shared Function GetAllAttributes(CatalId As String, ProdId As String, ConsumerId As String, PriceCatId As String) As List(Of GTicketAttributes)
        Dim MyResult As GBasic.GMDBResultSet = Nothing
        Dim MyRequest As String

        MyRequest = "SELECT * FROM TicketAttributes WHERE CatalogId" & GBasic.GBString.VBtoSQLEgal(CatalId)
        MyRequest &= " AND ProductId" & GBasic.GBString.VBtoSQLEgal(ProdId)
        ' Unlike Find, an empty ConsumerId or PriceCatId adds no condition at all. Rows for every
        ' consumer or price category are then returned, not just 'Any' rows.
        If Not String.IsNullOrEmpty(ConsumerId) Then
            MyRequest &= " AND (ConsumerId" & GBasic.GBString.VBtoSQLEgal(ConsumerId)
            MyRequest &= " OR ConsumerId = 'Any')"
        End If
        If Not String.IsNullOrEmpty(PriceCatId) Then
            MyRequest &= " AND (PriceCatId" & GBasic.GBString.VBtoSQLEgal(PriceCatId)
            MyRequest &= " OR PriceCatId = 'Any')"
        End If


        ' Nothing means the query failed, while no matching rows give an empty list.
        If Not GGlobal.MDB.ExecuteQueryWithResultNoNbr(MyRequest, MyResult) Then
            Return Nothing
        Else
            Dim attributes = New List(Of GTicketAttributes)

            While Not MyResult.EOF
                Dim attribute = New GTicketAttributes()
                GTicketAttributes.InitTicketAttribute(attribute, MyResult)
                attributes.Add(attribute)

                MyResult.MoveNext()
            End While

            Return attributes
        End If
    End Function

    ''' <summary>
    ''' Copies the current row into att without advancing the result set, then turns the stored
    ''' 'Any' markers back into empty strings. A value read here and written again by AddNew is
    ''' therefore stored as 'Any' once more.
    ''' </summary>
    Public Shared Sub InitTicketAttribute(ByRef att As GTicketAttributes, res As GBasic.GMDBResultSet)
        att.AttributeTypeId.SQLToVB(res.rdoColumns.Item("AttributeTypeId").Value)
        att.CatalogId.SQLToVB(res.rdoColumns.Item("CatalogId").Value)
        att.ConsumerId.SQLToVB(res.rdoColumns.Item("ConsumerId").Value)
        att.Key.SQLToVB(res.rdoColumns.Item("PKey").Value)
        att.PriceCatId.SQLToVB(res.rdoColumns.Item("PriceCatId").Value)
        att.ProductId.SQLToVB(res.rdoColumns.Item("ProductId").Value)
        att.StrValue.SQLToVB(res.rdoColumns.Item("StrValue").Value)
        att.type = res.rdoColumns.Item("PType").Value()
        If att.PriceCatId.Value = "Any" Then
            att.PriceCatId.Value = String.Empty
        End If
        If att.ConsumerId.Value = "Any" Then
            att.ConsumerId.Value = String.Empty
        End If
    End Sub

End Class
