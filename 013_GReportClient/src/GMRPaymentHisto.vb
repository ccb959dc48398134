' Empties the PaymentHisto report table or appends rows to it through the shared MDB connection.
' Both methods keep their success flag in GC. When GCommit is True, each method wraps its single
' statement in a transaction. On failure, they write class and method names to
' GBasicGBGlobal_definst.GB.Error rather than GRCI.Error.
Imports VB = Microsoft.VisualBasic
Imports GData

Class GMRPaymentHisto
    ''' <summary>
    ''' Removes every PaymentHisto row and returns False if BeginTransaction or the delete fails;
    ''' with GCommit True, EndTransaction is still called with that outcome.
    ''' </summary>
    Public Function DeleteAllGRPaymentHisto(GCommit As Boolean) As Boolean
        Dim GC As Boolean
        Dim SQLstring As String
        GC = True
        If (GCommit = True) Then
            GC = MDB.BeginTransaction
        End If
        SQLstring = "DELETE FROM PaymentHisto"
        If (GC = True) Then
            GC = MDB.ExecuteQuery(SQLstring)
        End If
        If (GCommit = True) Then
            MDB.EndTransaction(GC)
        End If
        If (GC = False) Then
            GBasicGBGlobal_definst.GB.Error.Class = "GMRPaymentHisto"
            GBasicGBGlobal_definst.GB.Error.Method = "DeleteAllGRPaymentHisto"
        End If
        DeleteAllGRPaymentHisto = GC
    End Function
    ''' <summary>
    ''' Inserts one row; unlike the order and payment-order tables, no CompanyCode column is written
    ''' here.
    ''' </summary>
    Public Function AddNewGRPaymentHisto(PaymentHisto As GRPaymentHisto, GCommit As Boolean) As Boolean
        Dim GC As Boolean
        Dim SQLstring As String
        GC = True
        SQLstring = "INSERT INTO PaymentHisto (PaymentTypeCode,Label,OrderPaymentType," _
                    & "NbOperation,Amount,EuroAmount, Difference, OperationDate," _
                    & "CurrencyAmount, CurrencyFormat, CurrencyCodeAlpha," _
                    & "Col1, Col2, Col3, Col4, Col5, Col6" _
                    & ",PeriodStartDate,PeriodEndDate,PeriodLabel)"
        ' The 20 values follow the column list position by position; OrderPaymentType and
        ' NbOperation are appended with & directly, the rest through VBtoSQL or DateTimeVBtoSQL.
        SQLstring = SQLstring & " VALUES (" & PaymentHisto.PaymentTypeCode.VBtoSQL
        SQLstring = SQLstring & "," & PaymentHisto.Label.VBtoSQL
        SQLstring = SQLstring & "," & PaymentHisto.OrderPaymentType
        SQLstring = SQLstring & "," & PaymentHisto.NbOperation
        SQLstring = SQLstring & "," & PaymentHisto.Amount.VBtoSQL
        SQLstring = SQLstring & "," & PaymentHisto.EuroAmount.VBtoSQL
        SQLstring = SQLstring & "," & PaymentHisto.Difference.VBtoSQL
        SQLstring = SQLstring & "," & PaymentHisto.OperationDate.DateTimeVBtoSQL(MDB.BaseType)

        SQLstring = SQLstring & "," & PaymentHisto.CurrencyAmount.VBtoSQL
        SQLstring = SQLstring & "," & PaymentHisto.CurrencyFormat.VBtoSQL
        SQLstring = SQLstring & "," & PaymentHisto.CurrencyCodeAlpha.VBtoSQL

        SQLstring = SQLstring & "," & PaymentHisto.Col1.VBtoSQL
        SQLstring = SQLstring & "," & PaymentHisto.Col2.VBtoSQL
        SQLstring = SQLstring & "," & PaymentHisto.Col3.VBtoSQL
        SQLstring = SQLstring & "," & PaymentHisto.Col4.VBtoSQL
        SQLstring = SQLstring & "," & PaymentHisto.Col5.VBtoSQL
        SQLstring = SQLstring & "," & PaymentHisto.Col6.VBtoSQL
        SQLstring = SQLstring & "," & PaymentHisto.PeriodStartDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & PaymentHisto.PeriodEndDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & PaymentHisto.PeriodLabel.VBtoSQL
        SQLstring = SQLstring & ")"
        If (GCommit = True) Then
            GC = MDB.BeginTransaction()
        End If
        ' A failed BeginTransaction leaves GC False, so the insert is skipped.
        If (GC = True) Then
            GC = MDB.ExecuteQuery(SQLstring)
        End If
        ' Reached even if BeginTransaction failed, so a requested transaction is always ended with
        ' the final GC.
        If (GCommit = True) Then
            MDB.EndTransaction(GC)
        End If
        If (GC = False) Then
            GBasicGBGlobal_definst.GB.Error.Class = "GRPaymentHisto"
            GBasicGBGlobal_definst.GB.Error.Method = "AddNewGRPaymentHisto"
            ' Info is PaymentTypeCode and Label separated by a space; for example, P1 and Label X
            ' give P1 X.
            GBasicGBGlobal_definst.GB.Error.Info = PaymentHisto.PaymentTypeCode.Value & " " & _
                PaymentHisto.Label.Value
        End If
        AddNewGRPaymentHisto = GC
    End Function
End Class
