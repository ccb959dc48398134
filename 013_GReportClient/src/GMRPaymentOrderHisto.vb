' Empties the PaymentOrderHisto report table or appends one row to it through the shared MDB
' connection. Each method keeps its success flag in GC. When GCommit is True, the method wraps its
' statement in a transaction of its own; otherwise it runs in the caller's context. On failure,
' the class and method names go to GBasicGBGlobal_definst.GB.Error, and inserts also add
' identifying fields to Info. The class is exposed to COM under a fixed ProgId.
Imports VB = Microsoft.VisualBasic
Imports System.Runtime.InteropServices
Imports GBasic
Imports GData
''' <summary>
''' ProgId sets the COM programmatic identifier under which COM clients can create this class once
''' the assembly is registered for COM interop.
''' </summary>
<ProgId("GMRPaymentOrderHisto_NET.GMRPaymentOrderHisto")> _
Public Class GMRPaymentOrderHisto
    ''' <summary>
    ''' Deletes every PaymentOrderHisto row; a failed BeginTransaction leaves GC False, so the
    ''' delete is skipped and False is returned.
    ''' </summary>
    Public Function DeleteAllGRPaymentOrderHisto(GCommit As Boolean) As Boolean
        Dim GC As Boolean
        Dim SQLstring As String
        GC = True
        If (GCommit = True) Then
            GC = MDB.BeginTransaction
        End If
        SQLstring = "DELETE FROM PaymentOrderHisto"
        If (GC = True) Then
            GC = MDB.ExecuteQuery(SQLstring)
        End If
        ' Runs for every requested transaction, including one whose begin failed, passing the
        ' final outcome.
        If (GCommit = True) Then
            MDB.EndTransaction(GC)
        End If
        If (GC = False) Then
            GBasicGBGlobal_definst.GB.Error.Class = "GMRPaymentOrderHisto"
            GBasicGBGlobal_definst.GB.Error.Method = "DeleteAllGRPaymentOrderHisto"
        End If
        DeleteAllGRPaymentOrderHisto = GC
    End Function


    ''' <summary>
    ''' Writes 25 columns from one GRPaymentOrderHisto; the value lines below must match the column
    ''' list in count and order.
    ''' </summary>
    Public Function AddNewGRPaymentOrderHisto(PaymentOrderHisto As GRPaymentOrderHisto, GCommit As Boolean) As Boolean
        Dim GC As Boolean
        Dim SQLstring As String
        GC = True
        SQLstring = "INSERT INTO PaymentOrderHisto(CompanyCode,PaymentOrderCode,Status,PaymentDate," _
                    & "PaymentTypeCode,Label,OrderPaymentType,NbOperation,Amount,EuroAmount," _
                    & "Difference,EndValidityDate,EncashDate,CurrencyAmount,CurrencyFormat," _
                    & "CurrencyCodeAlpha,Col1,Col2,Col3,Col4,Col5,Col6," _
                    & "PeriodStartDate,PeriodEndDate,PeriodLabel)"
        SQLstring = SQLstring & " VALUES (" & PaymentOrderHisto.CompanyCode.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.PaymentOrderCode.VBtoSQL
        ' Status, OrderPaymentType and NbOperation are appended with & directly, without VBtoSQL,
        ' so they appear as VB's default text for those members.
        SQLstring = SQLstring & "," & PaymentOrderHisto.Status
        SQLstring = SQLstring & "," & PaymentOrderHisto.PaymentDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & PaymentOrderHisto.PaymentTypeCode.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.Label.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.OrderPaymentType
        SQLstring = SQLstring & "," & PaymentOrderHisto.NbOperation
        SQLstring = SQLstring & "," & PaymentOrderHisto.Amount.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.EuroAmount.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.Difference.VBtoSQL
        ' EndValidityDate, EncashDate and the other dates go through DateTimeVBtoSQL with
        ' MDB.BaseType, so their literal form depends on the connected database type.
        SQLstring = SQLstring & "," & PaymentOrderHisto.EndValidityDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & PaymentOrderHisto.EncashDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & PaymentOrderHisto.CurrencyAmount.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.CurrencyFormat.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.CurrencyCodeAlpha.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.Col1.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.Col2.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.Col3.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.Col4.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.Col5.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.Col6.VBtoSQL
        SQLstring = SQLstring & "," & PaymentOrderHisto.PeriodStartDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & PaymentOrderHisto.PeriodEndDate.DateTimeVBtoSQL(MDB.BaseType)
        SQLstring = SQLstring & "," & PaymentOrderHisto.PeriodLabel.VBtoSQL
        SQLstring = SQLstring & ")"
        If (GCommit = True) Then
            GC = MDB.BeginTransaction()
        End If
        ' The insert runs only while GC is still True, that is, when no transaction was
        ' requested or the transaction opened.
        If (GC = True) Then
            GC = MDB.ExecuteQuery(SQLstring)
        End If
        If (GCommit = True) Then
            MDB.EndTransaction(GC)
        End If
        If (GC = False) Then
            GBasicGBGlobal_definst.GB.Error.Class = "GRPaymentOrderHisto"
            GBasicGBGlobal_definst.GB.Error.Method = "AddNewGRPaymentOrderHisto"
            ' Info joins PaymentOrderCode, PaymentTypeCode and Label with single spaces; for
            ' example, PO7, P1 and Cash give PO7 P1 Cash.
            GBasicGBGlobal_definst.GB.Error.Info = PaymentOrderHisto.PaymentOrderCode.Value & " " & _
                PaymentOrderHisto.PaymentTypeCode.Value & " " & PaymentOrderHisto.Label.Value
        End If
        AddNewGRPaymentOrderHisto = GC
    End Function

End Class
