''' <summary>
''' Empties and fills the MileHisto table through GGlobal.MDB. Each method opens its own transaction
''' only when GCommit is True, runs one statement only if the transaction opened, passes the outcome
''' to EndTransaction, and on failure writes class, method and (for inserts) identifying info into
''' GGlobal.GRCI.Error.
''' </summary>
Class GMRMileHisto

    Public Function DeleteAllGRMileHisto(ByVal GCommit As Boolean) As Boolean
        Dim RC As Boolean

        RC = True
        If (GCommit) Then
            RC = GGlobal.MDB.BeginTransaction
        End If

        Dim Req As String

        Req = "DELETE FROM MileHisto"

        If (RC) Then
            RC = GGlobal.MDB.ExecuteQuery(Req)
        End If

        If (GCommit) Then
            GGlobal.MDB.EndTransaction(RC)
        End If

        If (Not RC) Then
            GGlobal.GRCI.Error.Class = "GMRMileHisto"
            GGlobal.GRCI.Error.Method = "DeleteAllGRMileHisto"
        End If

        DeleteAllGRMileHisto = RC

    End Function

    ''' <summary>
    ''' Inserts one history row. The twenty columns listed here must match the twenty values below
    ''' one-to-one and in the same order.
    ''' </summary>
    Public Function AddNewGRMileHisto(ByVal RMileHisto As GRMileHisto, ByVal GCommit As Boolean) As Boolean
        Dim RC As Boolean

        RC = True

        Dim Req As String

        Req = " INSERT INTO MileHisto (CompanyCode,Ticket,PriceGroupCode,Label,Quantity,"
        Req = Req & "Price,EuroPrice,Amount,EuroAmount,Valid,Col1,Col2,Col3,Col4,Col5,Col6,"
        Req = Req & "PeriodStartDate,PeriodEndDate,PeriodLabel,MilesQuantity)"

        Req = Req & " VALUES (" & RMileHisto.CompanyCode.VBtoSQL
        Req = Req & "," & RMileHisto.Ticket.VBtoSQL
        Req = Req & "," & RMileHisto.PriceGroupCode.VBtoSQL
        Req = Req & "," & RMileHisto.Label.VBtoSQL
        ' Quantity is appended directly, without VBtoSQL, so its text form goes into the statement
        ' unquoted; the same holds for Valid and MilesQuantity.
        Req = Req & "," & RMileHisto.Quantity
        Req = Req & "," & RMileHisto.Price.VBtoSQL
        Req = Req & "," & RMileHisto.EuroPrice.VBtoSQL
        Req = Req & "," & RMileHisto.Amount.VBtoSQL()
        Req = Req & "," & RMileHisto.EuroAmount.VBtoSQL()
        Req = Req & "," & RMileHisto.Valid
        Req = Req & "," & RMileHisto.Col1.VBtoSQL
        Req = Req & "," & RMileHisto.Col2.VBtoSQL
        Req = Req & "," & RMileHisto.Col3.VBtoSQL
        Req = Req & "," & RMileHisto.Col4.VBtoSQL
        Req = Req & "," & RMileHisto.Col5.VBtoSQL
        Req = Req & "," & RMileHisto.Col6.VBtoSQL
        ' Both period dates use DateTimeVBtoSQL with the database type, so their literal format
        ' follows the connected database.
        Req = Req & "," & RMileHisto.PeriodStartDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        Req = Req & "," & RMileHisto.PeriodEndDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        Req = Req & "," & RMileHisto.PeriodLabel.VBtoSQL
        Req = Req & "," & RMileHisto.MilesQuantity
        Req = Req & ")"
        If (GCommit) Then
            RC = GGlobal.MDB.BeginTransaction
        End If
        If (RC) Then
            RC = GGlobal.MDB.ExecuteQuery(Req)
        End If

        If (GCommit) Then
            GGlobal.MDB.EndTransaction(RC)
        End If

        If (Not RC) Then
            GGlobal.GRCI.Error.Class = "GRMileHisto"
            GGlobal.GRCI.Error.Method = "AddNewGRMileHisto"
            ' Company code, ticket and client are joined with "-" to identify the failing row.
            GGlobal.GRCI.Error.Info = RMileHisto.CompanyCode.Value & "-" _
                                    & RMileHisto.Ticket.Value & "-" _
                                    & RMileHisto.Client.Value
        End If

        AddNewGRMileHisto = RC

    End Function

End Class
