' Clears and fills the OrderList and SOOrderList report tables through the shared MDB connection.
' Each method builds one SQL statement and keeps its success flag in GC. When GCommit is True, the
' method wraps that statement in its own transaction. Failures in the OrderList methods write a
' class and method name to GRCI.Error, and on insert also the key fields, for the caller to read.
' DeleteAllGROrderList empties both tables, while each AddNew method writes one row from a
' GROrderList or GRSOOrderList record.
Imports VB = Microsoft.VisualBasic
Imports GBasic
Imports GData

Public Class GMROrderList
    ''' <summary>
    ''' Returns True only if both deletes succeed. Example: with GCommit True and a failing first
    ''' delete, GC turns False, the OrderList delete is skipped, EndTransaction still receives
    ''' False, and the error fields are set.
    ''' </summary>
    Public Function DeleteAllGROrderList(GCommit As Boolean) As Boolean
        Dim GC As Boolean
        Dim SQLstring As String
        GC = True
        ' With GCommit False no transaction is begun or ended here, so the deletes run in whatever
        ' transaction, if any, the caller already holds.
        If (GCommit = True) Then
            GC = MDB.BeginTransaction
        End If
        SQLstring = "DELETE FROM SOOrderList"
        If (GC = True) Then
            GC = MDB.ExecuteQuery(SQLstring)
        End If
        ' Runs only if the SOOrderList delete succeeded, so the two tables are always emptied in
        ' this order.
        SQLstring = "DELETE FROM OrderList"
        If (GC = True) Then
            GC = MDB.ExecuteQuery(SQLstring)
        End If
        If (GCommit = True) Then
            ' Called whenever a transaction was requested, even when BeginTransaction itself
            ' returned False, and handed the final outcome in GC.
            MDB.EndTransaction(GC)
        End If
        If (GC = False) Then
            GRCI.Error.Class = "GMROrderList"
            GRCI.Error.Method = "DeleteAllGROrderList"
        End If
        DeleteAllGROrderList = GC
    End Function

    ''' <summary>
    ''' The INSERT text is built before any transaction is opened, so only the execute step falls
    ''' inside it.
    ''' </summary>
    Public Function AddNewGROrderList(ROrderList As GROrderList, GCommit As Boolean) As Boolean
        Dim GC As Boolean
        Dim SQLstring As String
        GC = True
        SQLstring = " INSERT INTO OrderList (CompanyCode,OrderCode,OrderDate,ClientCode,ClientName,StatusLabel," _
                      & "SourceLabel,SaleDate,CashdeskModelCode,CashdeskModelLabel,CashdeskCode,CashdeskLabel," _
                      & "SendToHome,Address1,Address2,Address3,PostCode,Town,CountryLabel,EditionDate," _
                      & "InsertDate,CancelDate,CancelReasonLabel,ExternalRef,Comment,Amount)"
        ' Values must stay in the same order as the 26 columns listed above; a new column needs
        ' its value added at the matching position.
        SQLstring = SQLstring & " VALUES (" & ROrderList.CompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.OrderCode.VBtoSQL
        ' Dates and SendToHome pass MDB.BaseType, so their SQL literal form is chosen per database
        ' type; the other fields use the parameterless VBtoSQL.
        SQLstring = SQLstring & "," & ROrderList.OrderDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & ROrderList.ClientCode.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.ClientName.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.StatusLabel.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.SourceLabel.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.SaleDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & ROrderList.CashdeskModelCode.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.CashdeskModelLabel.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.CashdeskCode.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.CashdeskLabel.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.SendToHome.VBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & ROrderList.Address1.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.Address2.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.Address3.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.PostCode.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.Town.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.CountryLabel.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.EditionDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & ROrderList.InsertDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & ROrderList.CancelDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & ROrderList.CancelReasonLabel.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.ExternalRef.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.Comment.VBtoSQL
        SQLstring = SQLstring & "," & ROrderList.Amount.VBtoSQL
        SQLstring = SQLstring & ")"
        If (GCommit = True) Then
            GC = MDB.BeginTransaction()
        End If
        If (GC = True) Then
            GC = MDB.ExecuteQuery(SQLstring)
        End If
        If (GCommit = True) Then
            MDB.EndTransaction(GC)
        End If
        If (GC = False) Then
            GRCI.Error.Class = "GROrderList"
            GRCI.Error.Method = "AddNewGROrderList"
            ' Info joins the key fields with hyphens; for example, company 01, order A12 and
            ' client C5 give 01-A12-C5.
            GRCI.Error.Info = ROrderList.CompanyCode.Value & "-" & ROrderList.OrderCode.Value & "-" & ROrderList.ClientCode.Value
        End If
        AddNewGROrderList = GC
    End Function

    ''' <summary>
    ''' Follows the same transaction pattern as AddNewGROrderList but sets no error fields on
    ''' failure, so callers learn only the returned Boolean.
    ''' </summary>
    Public Function AddNewGRSOOrderList(RSOOrderList As GRSOOrderList, GCommit As Boolean) As Boolean
        Dim GC As Boolean
        Dim SQLstring As String
        GC = True
        SQLstring = "INSERT INTO SOOrderList(CompanyCode,InternalRef,OrderCode,TicketCode," _
                    & "TicketLabel,Quantity,TicketPrice,Amount,TaxRate,PriceGroupCode," _
                    & "StartValidityDate)"
        SQLstring = SQLstring & " VALUES (" & RSOOrderList.CompanyCode.VBtoSQL
        ' InternalRef and, further down, Quantity are appended with & directly rather than through
        ' VBtoSQL, so their text is VB's default conversion of those members.
        SQLstring = SQLstring & "," & RSOOrderList.InternalRef
        SQLstring = SQLstring & "," & RSOOrderList.OrderCode.VBtoSQL
        SQLstring = SQLstring & "," & RSOOrderList.TicketCode.VBtoSQL
        SQLstring = SQLstring & "," & RSOOrderList.TicketLabel.VBtoSQL
        SQLstring = SQLstring & "," & RSOOrderList.Quantity
        SQLstring = SQLstring & "," & RSOOrderList.TicketPrice.VBtoSQL
        SQLstring = SQLstring & "," & RSOOrderList.Amount.VBtoSQL
        SQLstring = SQLstring & "," & RSOOrderList.TaxRate.VBtoSQL
        SQLstring = SQLstring & "," & RSOOrderList.PriceGroupCode.VBtoSQL
        SQLstring = SQLstring & "," & RSOOrderList.StartValidityDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & ")"
        If (GCommit = True) Then
            GC = MDB.BeginTransaction()
        End If
        If (GC = True) Then
            GC = MDB.ExecuteQuery(SQLstring)
        End If
        If (GCommit = True) Then
            MDB.EndTransaction(GC)
        End If
        AddNewGRSOOrderList = GC
    End Function

End Class
