' Empties the SaleHisto report table or appends one sale row to it through the shared MDB
' connection. Each method keeps its success flag in GC. When GCommit is True, each wraps its
' statement in a transaction. On failure, it records class and method names in GRCI.Error.
Imports VB = Microsoft.VisualBasic
Imports GData

Class GMRSaleHisto
    ''' <summary>
    ''' Returns True only when the optional transaction opened and the delete succeeded;
    ''' EndTransaction gets the outcome when GCommit is True.
    ''' </summary>
    Public Function DeleteAllGRSaleHisto(GCommit As Boolean) As Boolean
        Dim GC As Boolean
        Dim SQLstring As String
        GC = True
        If (GCommit = True) Then
            GC = MDB.BeginTransaction
        End If
        SQLstring = "DELETE FROM SaleHisto"
        If (GC = True) Then
            GC = MDB.ExecuteQuery(SQLstring)
        End If
        If (GCommit = True) Then
            MDB.EndTransaction(GC)
        End If
        If (GC = False) Then
            GRCI.Error.Class = "GMRSaleHisto"
            GRCI.Error.Method = "DeleteAllGRSaleHisto"
        End If
        DeleteAllGRSaleHisto = GC
    End Function
    Public Function AddNewGRSaleHisto(RSaleHisto As GRSaleHisto, GCommit As Boolean) As Boolean
        Dim GC As Boolean
        Dim SQLstring As String
        GC = True
        SQLstring = " INSERT INTO SaleHisto (CompanyCode,Ticket,PriceGroupCode,Label,Quantity," _
                      & "Price,EuroPrice,Amount,EuroAmount,Valid,Col1,Col2,Col3,Col4,Col5,Col6," _
                      & "PeriodStartDate,PeriodEndDate,PeriodLabel)"
        ' Nineteen values follow the column list in order; Quantity and Valid are appended with &
        ' directly, all others through VBtoSQL or DateTimeVBtoSQL.
        SQLstring = SQLstring & " VALUES (" & RSaleHisto.CompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.Ticket.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.PriceGroupCode.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.Label.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.Quantity
        SQLstring = SQLstring & "," & RSaleHisto.Price.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.EuroPrice.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.Amount.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.EuroAmount.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.Valid
        SQLstring = SQLstring & "," & RSaleHisto.Col1.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.Col2.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.Col3.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.Col4.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.Col5.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.Col6.VBtoSQL
        SQLstring = SQLstring & "," & RSaleHisto.PeriodStartDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & RSaleHisto.PeriodEndDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & RSaleHisto.PeriodLabel.VBtoSQL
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
            GRCI.Error.Class = "GRSaleHisto"
            GRCI.Error.Method = "AddNewGRSaleHisto"
            ' Info joins CompanyCode, Ticket and the record's Client value with hyphens; Client
            ' itself is not one of the inserted columns.
            GRCI.Error.Info = RSaleHisto.CompanyCode.Value & "-" & RSaleHisto.Ticket.Value & "-" & RSaleHisto.Client.Value
        End If
        AddNewGRSaleHisto = GC
    End Function
End Class
