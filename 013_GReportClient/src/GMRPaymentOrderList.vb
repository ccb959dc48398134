' Empties the PaymentOrderList report table or appends one row to it through the shared MDB
' connection. Both methods keep their success flag in GC. When GCommit is True, each wraps its
' statement in a transaction. On failure they record class and method names, plus key fields on
' insert, in GRCI.Error.
Imports VB = Microsoft.VisualBasic
Imports GData

Class GMRPaymentOrderList
    ''' <summary>
    ''' Returns False if the transaction cannot begin or the delete fails; with GCommit False, no
    ''' transaction is touched here.
    ''' </summary>
    Public Function DeleteAllGRPaymentOrderList(GCommit As Boolean) As Boolean
        Dim GC As Boolean
        Dim SQLstring As String
        GC = True
        If (GCommit = True) Then
            GC = MDB.BeginTransaction
        End If
        SQLstring = "DELETE FROM PaymentOrderList"
        If (GC = True) Then
            GC = MDB.ExecuteQuery(SQLstring)
        End If
        If (GCommit = True) Then
            MDB.EndTransaction(GC)
        End If
        If (GC = False) Then
            GRCI.Error.Class = "GMRPaymentOrderList"
            GRCI.Error.Method = "DeleteAllGRPaymentOrderList"
        End If
        DeleteAllGRPaymentOrderList = GC
    End Function
    ''' <summary>
    ''' Writes 17 columns from one GRPaymentOrderList; every value, including the five dates, passes
    ''' through VBtoSQL or DateTimeVBtoSQL.
    ''' </summary>
    Public Function AddNewGRPaymentOrderList(RPaymentOrderList As GRPaymentOrderList, GCommit As Boolean) As Boolean
        Dim GC As Boolean
        Dim SQLstring As String
        GC = True
        SQLstring = " INSERT INTO PaymentOrderList (CompanyCode,PaymentCode,PaymentDate," _
                      & "ClientCode,ClientName,PaymentType,MainCurrency,Amount,CurrencyLabel," _
                      & "CurrencyAmount,EndValidityDate,InsertDate,EncashDate,CancelDate," _
                      & "CancelReasonLabel,ExternalRef,Comment)"
        SQLstring = SQLstring & " VALUES (" & RPaymentOrderList.CompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & RPaymentOrderList.PaymentCode.VBtoSQL
        SQLstring = SQLstring & "," & RPaymentOrderList.PaymentDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & RPaymentOrderList.ClientCode.VBtoSQL
        SQLstring = SQLstring & "," & RPaymentOrderList.ClientName.VBtoSQL
        SQLstring = SQLstring & "," & RPaymentOrderList.PaymentType.VBtoSQL
        SQLstring = SQLstring & "," & RPaymentOrderList.MainCurrency.VBtoSQL
        SQLstring = SQLstring & "," & RPaymentOrderList.Amount.VBtoSQL
        SQLstring = SQLstring & "," & RPaymentOrderList.CurrencyLabel.VBtoSQL
        SQLstring = SQLstring & "," & RPaymentOrderList.CurrencyAmount.VBtoSQL
        SQLstring = SQLstring & "," & RPaymentOrderList.EndValidityDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & RPaymentOrderList.InsertDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & RPaymentOrderList.EncashDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & RPaymentOrderList.CancelDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & RPaymentOrderList.CancelReasonLabel.VBtoSQL
        SQLstring = SQLstring & "," & RPaymentOrderList.ExternalRef.VBtoSQL
        SQLstring = SQLstring & "," & RPaymentOrderList.Comment.VBtoSQL
        SQLstring = SQLstring & ")"
        If (GCommit = True) Then
            GC = MDB.BeginTransaction()
        End If
        ' If BeginTransaction failed, GC is False and no insert is attempted.
        If (GC = True) Then
            GC = MDB.ExecuteQuery(SQLstring)
        End If
        ' Ends a requested transaction with the final GC, even when BeginTransaction returned
        ' False.
        If (GCommit = True) Then
            MDB.EndTransaction(GC)
        End If
        If (GC = False) Then
            GRCI.Error.Class = "GRPaymentOrderList"
            GRCI.Error.Method = "AddNewGRPaymentOrderList"
            ' Info joins CompanyCode, PaymentCode and ClientCode with hyphens; for example, 01,
            ' PAY9 and C5 give 01-PAY9-C5.
            GRCI.Error.Info = RPaymentOrderList.CompanyCode.Value & "-" & RPaymentOrderList.PaymentCode.Value & "-" & _
                RPaymentOrderList.ClientCode.Value
        End If
        AddNewGRPaymentOrderList = GC
    End Function
End Class
