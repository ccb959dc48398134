''' <summary>
''' Empties and fills the OrderHisto table through GGlobal.MDB, and the ProgId attribute gives the
''' class a COM name so it can also be created by COM clients. Both methods open a transaction only
''' when GCommit is True, run their single statement only if that succeeded, pass the outcome to
''' EndTransaction, and on failure record class and method in GGlobal.GRCI.Error, plus identifying
''' info for inserts, before returning the Boolean.
''' </summary>
<System.Runtime.InteropServices.ProgId("GMROrderHisto_NET.GMROrderHisto")>
Public Class GMROrderHisto

    Public Function DeleteAllGROrderHisto(ByVal GCommit As Boolean) As Boolean
        Dim RC As Boolean

        RC = True
        If (GCommit) Then
            RC = GGlobal.MDB.BeginTransaction
        End If

        Dim Req As String

        Req = "DELETE FROM OrderHisto"

        If (RC) Then
            RC = GGlobal.MDB.ExecuteQuery(Req)
        End If

        If (GCommit) Then
            GGlobal.MDB.EndTransaction(RC)
        End If

        If (Not RC) Then
            GGlobal.GRCI.Error.Class = "GMROrderHisto"
            GGlobal.GRCI.Error.Method = "DeleteAllGROrderHisto"
        End If

        DeleteAllGROrderHisto = RC

    End Function

    ''' <summary>
    ''' Inserts one order history row. The twenty-one columns must match the values below one-to-one
    ''' and in order; OrderCode and Status sit between CompanyCode and Ticket here.
    ''' </summary>
    Public Function AddNewGROrderHisto(ByVal ROrderHisto As GROrderHisto, ByVal GCommit As Boolean) As Boolean
        Dim RC As Boolean

        RC = True

        Dim Req As String

        Req = " INSERT INTO OrderHisto (CompanyCode,OrderCode,Status,Ticket,PriceGroupCode,"
        Req = Req & "Label,Quantity,Price,EuroPrice,Amount,EuroAmount,Valid,Col1,Col2,Col3,"
        Req = Req & "Col4,Col5,Col6,PeriodStartDate,PeriodEndDate,PeriodLabel)"

        Req = Req & " VALUES (" & ROrderHisto.CompanyCode.VBtoSQL
        Req = Req & "," & ROrderHisto.OrderCode.VBtoSQL
        ' Status and Quantity are appended directly rather than through VBtoSQL, so their plain
        ' text form goes into the statement unquoted.
        Req = Req & "," & ROrderHisto.Status
        Req = Req & "," & ROrderHisto.Ticket.VBtoSQL
        Req = Req & "," & ROrderHisto.PriceGroupCode.VBtoSQL
        Req = Req & "," & ROrderHisto.Label.VBtoSQL
        Req = Req & "," & ROrderHisto.Quantity
        Req = Req & "," & ROrderHisto.Price.VBtoSQL
        Req = Req & "," & ROrderHisto.EuroPrice.VBtoSQL
        Req = Req & "," & ROrderHisto.Amount.VBtoSQL()
        Req = Req & "," & ROrderHisto.EuroAmount.VBtoSQL()
        ' Valid is converted with the database type, so how it is written depends on the connected
        ' database.
        Req = Req & "," & ROrderHisto.Valid.VBtoSQL(GGlobal.MDB.BaseType)
        Req = Req & "," & ROrderHisto.Col1.VBtoSQL
        Req = Req & "," & ROrderHisto.Col2.VBtoSQL
        Req = Req & "," & ROrderHisto.Col3.VBtoSQL
        Req = Req & "," & ROrderHisto.Col4.VBtoSQL
        Req = Req & "," & ROrderHisto.Col5.VBtoSQL
        Req = Req & "," & ROrderHisto.Col6.VBtoSQL
        ' Both period dates are formatted for the connected database type.
        Req = Req & "," & ROrderHisto.PeriodStartDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        Req = Req & "," & ROrderHisto.PeriodEndDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        Req = Req & "," & ROrderHisto.PeriodLabel.VBtoSQL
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
            GGlobal.GRCI.Error.Class = "GROrderHisto"
            GGlobal.GRCI.Error.Method = "AddNewGROrderHisto"
            ' Company code, ticket and client are joined with "-" to identify the failing row.
            GGlobal.GRCI.Error.Info = ROrderHisto.CompanyCode.Value & "-" _
                                    & ROrderHisto.Ticket.Value & "-" _
                                    & ROrderHisto.Client.Value
        End If

        AddNewGROrderHisto = RC

    End Function

End Class
