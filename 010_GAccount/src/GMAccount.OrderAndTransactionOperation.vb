' Stores order operations and transaction operations as rows of the OrderOperation and
' TransactionOpe tables, each row found by company code, cash-state reference and internal
' reference, and loads a cash state by accounting date. Each write method builds a single SQL
' string from values converted by the GBasic helpers (VBtoSQL, DateVBtoSQL, DateTimeVBtoSQL,
' VBtoSQLEgal) and runs it through MDB, opening its own transaction only when its commit flag is
' True. FindOrderOperation and FindTransactionOperation run a SELECT on the full key, accept
' exactly one row, and copy its columns into the caller's object in place. When a write fails, or
' a find gets a row count other than one, GAI.Error is filled with class, method and key details
' and False is returned, so callers read GAI.Error after a False result. Zero in the linked
' internal references of an order operation is written as SQL NULL and read back as zero, so the
' update and find paths must stay symmetric.
Imports GBasic
Imports GSale.GDeclaration
Imports GCommon.GCommonDeclaration
Imports GAccount.GDeclaration

Partial Public Class GMAccount

    ''' <summary>
    ''' Rewrites every non-key column of one OrderOperation row from OrderOperation and finds the
    ''' row by its three key fields. The key columns are not in the SET list, so this can change a
    ''' row but never move it to another key. With GCommit True the statement runs in a transaction
    ''' opened and closed here. With False no transaction is opened, and committing is left to the
    ''' caller. Returns False, with GAI.Error naming the key, when the transaction cannot start or
    ''' the query fails.
    ''' </summary>
    Public Function UpdateOrderOperation(ByVal OrderOperation As GOrderOperation, ByVal GCommit As Boolean) _
                          As Boolean
        Dim MyUpdate As String
        Dim Result As Boolean

        Result = True

        ' The first column has no leading comma and every later one starts with ", ". A new column
        ' must follow that pattern or the SET list will not parse.
        MyUpdate = " UPDATE OrderOperation SET "
        MyUpdate = MyUpdate & " CashDeskCode=" & OrderOperation.CashDeskCode.VBtoSQL
        MyUpdate = MyUpdate & ", CashDeskModelCode=" & OrderOperation.CashDeskModelCode.VBtoSQL
        MyUpdate = MyUpdate & ", UserCode=" & OrderOperation.UserCode.VBtoSQL
        ' TransactionCode, OperationType, the ticket counters and the ticket numbers are appended
        ' as plain values without VBtoSQL, so they go into the statement unquoted in their default
        ' string form.
        MyUpdate = MyUpdate & ", TransactionCode = " & OrderOperation.TransactionCode
        ' OperationDate goes through DateTimeVBtoSQL, while the validity dates below go through
        ' DateVBtoSQL. All three are given MDB.BaseType so the literal is formatted for that kind
        ' of database.
        MyUpdate = MyUpdate & ", OperationDate = " & OrderOperation.OperationDate.DateTimeVBtoSQL(MDB.BaseType)
        MyUpdate = MyUpdate & ", OperationType = " & OrderOperation.OperationType
        MyUpdate = MyUpdate & ", StartValidityDate = " & OrderOperation.StartValidityDate.DateVBtoSQL(MDB.BaseType)
        MyUpdate = MyUpdate & ", EndValidityDate = " & OrderOperation.EndValidityDate.DateVBtoSQL(MDB.BaseType)
        MyUpdate = MyUpdate & ", Amount = " & OrderOperation.Amount.VBtoSQL
        MyUpdate = MyUpdate & ", Difference = " & OrderOperation.Difference.VBtoSQL
        MyUpdate = MyUpdate & ", RateTax = " & OrderOperation.RateTax.VBtoSQL
        MyUpdate = MyUpdate & ", DiscountRate = " & OrderOperation.DiscountRate.VBtoSQL
        MyUpdate = MyUpdate & ", TicketCompanyCode = " & OrderOperation.TicketCompanyCode.VBtoSQL
        MyUpdate = MyUpdate & ", TicketCode = " & OrderOperation.TicketCode.VBtoSQL
        MyUpdate = MyUpdate & ", TicketMinUnit = " & OrderOperation.TicketMinUnit
        MyUpdate = MyUpdate & ", TicketQuantity = " & OrderOperation.TicketQuantity
        MyUpdate = MyUpdate & ", TicketUsage = " & OrderOperation.TicketUsage
        MyUpdate = MyUpdate & ", TicketPrice = " & OrderOperation.TicketPrice.VBtoSQL
        MyUpdate = MyUpdate & ", CurrencyAmount = " & OrderOperation.CurrencyAmount.VBtoSQL
        MyUpdate = MyUpdate & ", CurrencyTicketPrice = " & OrderOperation.CurrencyTicketPrice.VBtoSQL
        MyUpdate = MyUpdate & ", CurrencyCode = " & OrderOperation.CurrencyCode.VBtoSQL
        MyUpdate = MyUpdate & ", MainCurrencyCode = " & OrderOperation.MainCurrencyCode.VBtoSQL
        MyUpdate = MyUpdate & ", NumControlTicket = " & OrderOperation.NumControlTicket
        MyUpdate = MyUpdate & ", NumFirstTicket = " & OrderOperation.NumFirstTicket
        MyUpdate = MyUpdate & ", PriceGroupCompanyCode = " & OrderOperation.PriceGroupCompanyCode.VBtoSQL
        MyUpdate = MyUpdate & ", PriceGroupCode = " & OrderOperation.PriceGroupCode.VBtoSQL
        MyUpdate = MyUpdate & ", ContractCustomerCompanyCode = " & OrderOperation.ContractCustomerCompanyCode.VBtoSQL
        MyUpdate = MyUpdate & ", ContractCustomerCode = " & OrderOperation.ContractCustomerCode.VBtoSQL
        MyUpdate = MyUpdate & ", Voucher = " & OrderOperation.Voucher.VBtoSQL
        MyUpdate = MyUpdate & ", ClientCompanyCode = " & OrderOperation.ClientCompanyCode.VBtoSQL
        MyUpdate = MyUpdate & ", ClientCode = " & OrderOperation.ClientCode.VBtoSQL
        ' BInvoice and BDiscount are converted with the database base type, and FindOrderOperation
        ' reads them back with the same base type.
        MyUpdate = MyUpdate & ", BInvoice = " & OrderOperation.BInvoice.VBtoSQL(GGlobal.MDB.BaseType)
        MyUpdate = MyUpdate & ", BDiscount = " & OrderOperation.BDiscount.VBtoSQL(GGlobal.MDB.BaseType)
        MyUpdate = MyUpdate & ", MOrderOperation_CompanyCode = " & OrderOperation.MOrderOperation_CompanyCode.VBtoSQL
        MyUpdate = MyUpdate & ", MOrderOperation_CashStateRef = " & OrderOperation.MOrderOperation_CashStateRef.VBtoSQL
        ' Zero means there is no linked order operation, so it is written as NULL, and
        ' FindOrderOperation turns NULL back into ZeroDouble. For example, a value of 0 produces
        ' ", MOrderOperation_InternalRef = NULL", while 17 produces ", MOrderOperation_InternalRef
        ' = 17". The company code and cash-state reference of the link are written whatever this
        ' value is.
        If OrderOperation.MOrderOperation_InternalRef = ZeroDouble Then
            MyUpdate = MyUpdate & ", MOrderOperation_InternalRef = NULL"
        Else
            MyUpdate = MyUpdate & ", MOrderOperation_InternalRef = " & OrderOperation.MOrderOperation_InternalRef
        End If
        MyUpdate = MyUpdate & ", PaymentOperation_CompanyCode = " & OrderOperation.PaymentOperation_CompanyCode.VBtoSQL
        MyUpdate = MyUpdate & ", PaymentOperation_CashStateRef = " & OrderOperation.PaymentOperation_CashStateRef.VBtoSQL
        ' The same zero-to-NULL rule applies to the linked payment operation reference, and its
        ' company and cash-state columns are again written unconditionally.
        If OrderOperation.PaymentOperation_InternalRef = ZeroDouble Then
            MyUpdate = MyUpdate & ", PaymentOperation_InternalRef = NULL"
        Else
            MyUpdate = MyUpdate & ", PaymentOperation_InternalRef = " & OrderOperation.PaymentOperation_InternalRef
        End If
        ' TaxAmount uses its own null flag instead of a zero sentinel. A tax of 0 is stored as 0,
        ' and only an amount flagged null becomes NULL; FindOrderOperation restores that state
        ' with SetNull.
        If OrderOperation.TaxAmount.DoubleIsNull Then
            MyUpdate = MyUpdate & ", TaxAmount = NULL"
        Else
            MyUpdate = MyUpdate & ", TaxAmount = " & OrderOperation.TaxAmount.VBtoSQL
        End If
        MyUpdate = MyUpdate & ", NumberOfUnit= " & OrderOperation.NumberOfUnit
        MyUpdate = MyUpdate & ",ExternalRef = " & OrderOperation.ExternalRef.VBtoSQL
        'Clé primaire
        MyUpdate = MyUpdate & " WHERE CompanyCode" & OrderOperation.CompanyCode.VBtoSQLEgal
        ' No "=" is written after the column name, so VBtoSQLEgal supplies both the comparison and
        ' the literal. InternalRef is a plain Double and gets its "=" written out.
        MyUpdate = MyUpdate & " AND CashState_InternalRef" & OrderOperation.CashState_InternalRef.VBtoSQLEgal
        MyUpdate = MyUpdate & " AND InternalRef=" & OrderOperation.InternalRef

        ' The transaction is opened only when GCommit is True. If BeginTransaction fails, Result
        ' becomes False and the UPDATE is never run.
        If GCommit Then
            Result = MDB.BeginTransaction
        End If
        If Result Then
            Result = MDB.ExecuteQuery(MyUpdate)
        End If

        ' EndTransaction receives Result, so the outcome of the query decides how the transaction
        ' ends. It is also reached when BeginTransaction itself returned False.
        If GCommit Then
            GGlobal.MDB.EndTransaction(Result)
        End If

        ' Info joins the three key values with spaces. For example, company "C1", cash state "CS9"
        ' and internal reference 5 give "C1 CS9 5".
        If Not Result Then
            GAI.Error.Class = "GMOrderOperation"
            GAI.Error.Method = "UpdateOrderOperation"
            GAI.Error.Info = OrderOperation.CompanyCode.Value & " " & OrderOperation.CashState_InternalRef.Value & " " & OrderOperation.InternalRef
        End If
        Return (Result)

    End Function

    ''' <summary>
    ''' Deletes the OrderOperation row matching the three key fields of OrderOperation and ignores
    ''' all its other members. Transaction handling and error reporting follow the same pattern as
    ''' UpdateOrderOperation. A key that matches no row still reaches ExecuteQuery, so that case
    ''' returns whatever ExecuteQuery reports for it.
    ''' </summary>
    Public Function DeleteOrderOperation(ByVal OrderOperation As GOrderOperation, ByVal GCommit As Boolean) _
                              As Boolean
        Dim MyDelete As String
        Dim Result As Boolean

        Result = True
        'Instruction SQL
        MyDelete = " DELETE FROM OrderOperation "

        'Clé primaire
        MyDelete = MyDelete & " WHERE CompanyCode" & OrderOperation.CompanyCode.VBtoSQLEgal
        ' This is the same key clause as the update: VBtoSQLEgal brings its own operator for the
        ' two string keys.
        MyDelete = MyDelete & " AND CashState_InternalRef" & OrderOperation.CashState_InternalRef.VBtoSQLEgal
        MyDelete = MyDelete & " AND InternalRef=" & OrderOperation.InternalRef


        ' With GCommit False the delete takes effect only under whatever transaction handling the
        ' caller does.
        If GCommit Then
            Result = MDB.BeginTransaction
        End If
        If Result Then
            Result = MDB.ExecuteQuery(MyDelete)
        End If

        If GCommit Then
            GGlobal.MDB.EndTransaction(Result)
        End If

        ' GAI.Error gets only Class, Method and Info here, with the key joined by spaces as in the
        ' update.
        If Not Result Then
            GAI.Error.Class = "GMOrderOperation"
            GAI.Error.Method = "DeleteOrderOperation"
            GAI.Error.Info = OrderOperation.CompanyCode.Value & " " & OrderOperation.CashState_InternalRef.Value & " " & OrderOperation.InternalRef
        End If
        Return (Result)

    End Function

    ''' <summary>
    ''' Loads one OrderOperation row by key into the caller's OrderOperation, setting its existing
    ''' members in place instead of replacing the object. Returns True only when the query succeeds
    ''' and exactly one row matches. Zero or several rows set GAI.Error with EFindOrderOperation and
    ''' return False without touching OrderOperation. InternalRef is a plain Double here, while
    ''' FindTransactionOperation takes a GBDouble key.
    ''' </summary>
    Public Function FindOrderOperation(ByVal CompanyCode As GBasic.GBString, ByVal CashStateRef As GBasic.GBString,
                                   ByVal InternalRef As Double, ByRef OrderOperation As GOrderOperation) _
                                   As Boolean
        Dim MySelect As String
        Dim Result As Boolean
        ' MyResult starts as Nothing so the Close at the end can tell whether
        ' ExecuteQueryWithResult handed back a result set.
        Dim MyResult As GBasic.GMDBResultSet = Nothing
        Dim MyRowAffected As Integer

        Result = True

        ' Every column name read through rdoColumns below has to appear in this list.
        MySelect = "SELECT CompanyCode,CashState_InternalRef,InternalRef,CashDeskCode,CashDeskModelCode,"
        MySelect = MySelect & " UserCode,TransactionCode,OperationDate,OperationType,StartValidityDate,"
        MySelect = MySelect & " EndValidityDate,Amount,Difference,RateTax,DiscountRate,TicketCompanyCode,"
        MySelect = MySelect & " TicketCode,TicketMinUnit,TicketQuantity,TicketUsage,TicketPrice,CurrencyAmount,"
        MySelect = MySelect & " CurrencyTicketPrice,CurrencyCode,NumControlTicket,NumFirstTicket,PriceGroupCompanyCode,"
        MySelect = MySelect & " PriceGroupCode,MainCurrencyCode,ContractCustomerCompanyCode,ContractCustomerCode,"
        MySelect = MySelect & " Voucher,ClientCompanyCode,ClientCode,MOrderOperation_CompanyCode,MOrderOperation_CashStateRef,"
        MySelect = MySelect & " MOrderOperation_InternalRef,PaymentOperation_CompanyCode,PaymentOperation_CashStateRef,"
        MySelect = MySelect & " PaymentOperation_InternalRef,BInvoice,BDiscount,TaxAmount,NumberOfUnit,ExternalRef"
        MySelect = MySelect & " FROM OrderOperation"

        'Clé primaire
        MySelect = MySelect & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
        MySelect = MySelect & " AND CashState_InternalRef" & CashStateRef.VBtoSQLEgal
        ' InternalRef is concatenated as a Double, so its literal is its default string form.
        MySelect = MySelect & " AND InternalRef=" & InternalRef

        ' MyRowAffected returns the row count used to require a unique match on the key.
        Result = MDB.ExecuteQueryWithResult(MySelect, MyResult, MyRowAffected)
        If Result Then
            ' Zero rows and duplicate rows are both rejected, so a True result always comes from a
            ' single row.
            If MyRowAffected <> 1 Then
                GAI.Error.Init(MMessage, EGDDomain.EGDDGMAccount, ErrorLabel.EFindOrderOperation, EErrorLevel.elError, "GMOrderOperation", "FindOrderOperation", CompanyCode.Value & " " & CashStateRef.Value & " " & InternalRef, "", 0, "")
                Result = False
            Else
                ' String-like members are loaded through SQLToVB with the raw column value.
                ' Numeric and date wrappers take the value through Value, and the plain counters
                ' are assigned directly.
                OrderOperation.CompanyCode.SQLToVB(MyResult.rdoColumns("CompanyCode").Value)
                OrderOperation.CashState_InternalRef.SQLToVB(MyResult.rdoColumns("CashState_InternalRef").Value)
                OrderOperation.InternalRef = MyResult.rdoColumns("InternalRef").Value
                OrderOperation.CashDeskCode.SQLToVB(MyResult.rdoColumns("CashDeskCode").Value)
                OrderOperation.CashDeskModelCode.SQLToVB(MyResult.rdoColumns("CashDeskModelCode").Value)
                OrderOperation.UserCode.SQLToVB(MyResult.rdoColumns("UserCode").Value)
                OrderOperation.TransactionCode = MyResult.rdoColumns("TransactionCode").Value
                OrderOperation.OperationDate.Value = MyResult.rdoColumns("OperationDate").Value
                OrderOperation.OperationType = MyResult.rdoColumns("OperationType").Value
                OrderOperation.StartValidityDate.Value = MyResult.rdoColumns("StartValidityDate").Value
                OrderOperation.EndValidityDate.Value = MyResult.rdoColumns("EndValidityDate").Value
                OrderOperation.Amount.Value = MyResult.rdoColumns("Amount").Value
                OrderOperation.Difference.Value = MyResult.rdoColumns("Difference").Value
                OrderOperation.RateTax.Value = MyResult.rdoColumns("RateTax").Value
                OrderOperation.DiscountRate.Value = MyResult.rdoColumns("DiscountRate").Value
                OrderOperation.TicketCompanyCode.SQLToVB(MyResult.rdoColumns("TicketCompanyCode").Value)
                OrderOperation.TicketCode.SQLToVB(MyResult.rdoColumns("TicketCode").Value)
                OrderOperation.TicketMinUnit = MyResult.rdoColumns("TicketMinUnit").Value
                OrderOperation.TicketQuantity = MyResult.rdoColumns("TicketQuantity").Value
                OrderOperation.TicketUsage = MyResult.rdoColumns("TicketUsage").Value
                OrderOperation.TicketPrice.Value = MyResult.rdoColumns("TicketPrice").Value
                OrderOperation.CurrencyTicketPrice.Value = MyResult.rdoColumns("CurrencyTicketPrice").Value
                OrderOperation.CurrencyAmount.Value = MyResult.rdoColumns("CurrencyAmount").Value
                OrderOperation.CurrencyCode.SQLToVB(MyResult.rdoColumns("CurrencyCode").Value)
                OrderOperation.MainCurrencyCode.SQLToVB(MyResult.rdoColumns("MainCurrencyCode").Value)
                OrderOperation.NumControlTicket = MyResult.rdoColumns("NumControlTicket").Value
                OrderOperation.NumFirstTicket = MyResult.rdoColumns("NumFirstTicket").Value
                OrderOperation.PriceGroupCompanyCode.SQLToVB(MyResult.rdoColumns("PriceGroupCompanyCode").Value)
                OrderOperation.PriceGroupCode.SQLToVB(MyResult.rdoColumns("PriceGroupCode").Value)
                OrderOperation.ContractCustomerCompanyCode.SQLToVB(MyResult.rdoColumns("ContractCustomerCompanyCode").Value)
                OrderOperation.ContractCustomerCode.SQLToVB(MyResult.rdoColumns("ContractCustomerCode").Value)
                OrderOperation.Voucher.SQLToVB(MyResult.rdoColumns("Voucher").Value)
                OrderOperation.ClientCompanyCode.SQLToVB(MyResult.rdoColumns("ClientCompanyCode").Value)
                OrderOperation.ClientCode.SQLToVB(MyResult.rdoColumns("ClientCode").Value)
                OrderOperation.MOrderOperation_CompanyCode.SQLToVB(MyResult.rdoColumns("MOrderOperation_CompanyCode").Value)
                OrderOperation.MOrderOperation_CashStateRef.SQLToVB(MyResult.rdoColumns("MOrderOperation_CashStateRef").Value)
                ' BInvoice and BDiscount are read from the column object together with the base
                ' type, while the other fields pass .Value.
                OrderOperation.BInvoice.SQLToVB(MyResult.rdoColumns("BInvoice"), GGlobal.MDB.BaseType)
                OrderOperation.BDiscount.SQLToVB(MyResult.rdoColumns("BDiscount"), GGlobal.MDB.BaseType)
                OrderOperation.NumberOfUnit = MyResult.rdoColumns("NumberOfUnit").Value
                OrderOperation.ExternalRef.SQLToVB(MyResult.rdoColumns("ExternalRef").Value)
                ' This reverses the zero-to-NULL rule of UpdateOrderOperation: a NULL link becomes
                ' ZeroDouble, so a later update writes NULL again.
                If IsDBNull(MyResult.rdoColumns("MOrderOperation_InternalRef").Value) Then
                    OrderOperation.MOrderOperation_InternalRef = ZeroDouble
                Else
                    OrderOperation.MOrderOperation_InternalRef = MyResult.rdoColumns("MOrderOperation_InternalRef").Value
                End If
                OrderOperation.PaymentOperation_CompanyCode.SQLToVB(MyResult.rdoColumns("PaymentOperation_CompanyCode").Value)
                OrderOperation.PaymentOperation_CashStateRef.SQLToVB(MyResult.rdoColumns("PaymentOperation_CashStateRef").Value)
                ' The same NULL-to-zero mapping applies to the payment link, keeping it symmetric
                ' with the update.
                If IsDBNull(MyResult.rdoColumns("PaymentOperation_InternalRef").Value) Then
                    OrderOperation.PaymentOperation_InternalRef = ZeroDouble
                Else
                    OrderOperation.PaymentOperation_InternalRef = MyResult.rdoColumns("PaymentOperation_InternalRef").Value
                End If
                ' A NULL TaxAmount sets the null flag instead of storing zero, so DoubleIsNull in
                ' the update sees it and writes NULL back.
                If Not IsDBNull(MyResult.rdoColumns("TaxAmount").Value) Then
                    OrderOperation.TaxAmount.Value = MyResult.rdoColumns("TaxAmount").Value
                Else
                    OrderOperation.TaxAmount.SetNull()
                End If


            End If
        End If

        ' The result set is closed on every path where one was returned, including the row-count
        ' failure.
        If Not MyResult Is Nothing Then MyResult.Close()

        Return (Result)

    End Function

    ''' <summary>
    ''' Inserts one TransactionOpe row of 18 columns built from transactionOperation. The column
    ''' list and the VALUES list are paired by position, so a column added to one must be added at
    ''' the same place in the other. Transaction and error handling match the other write methods,
    ''' with commit playing the role of GCommit. InternalRef is a GBDouble here and is converted
    ''' with VBtoSQL.
    ''' </summary>
    Public Function AddNewTransactionOperation(ByVal transactionOperation As GTransactionOperation, ByVal commit As Boolean) _
                                            As Boolean
        Dim Insert As String
        Dim Result As Boolean

        Result = True

        Insert = "INSERT INTO TransactionOpe (CompanyCode, CashState_InternalRef, InternalRef, CashDeskCode, "
        Insert = Insert & "CashDeskModelCode, UserCode, TransactionCode, OperationDate, MainCurrencyCode, Amount, Difference, "
        Insert = Insert & " ContractCustomerCompanyCode, ContractCustomerCode, Voucher, ClientCompanyCode, ClientCode, "
        Insert = Insert & "NumControlTicket, ExternalRef) VALUES ("
        Insert = Insert & transactionOperation.CompanyCode.VBtoSQL
        Insert = Insert & "," & transactionOperation.CashState_InternalRef.VBtoSQL
        Insert = Insert & "," & transactionOperation.InternalRef.VBtoSQL
        Insert = Insert & "," & transactionOperation.CashDeskCode.VBtoSQL
        Insert = Insert & "," & transactionOperation.CashDeskModelCode.VBtoSQL
        Insert = Insert & "," & transactionOperation.UserCode.VBtoSQL
        ' TransactionCode goes in through ToString and NumControlTicket by plain concatenation, so
        ' both appear unquoted in the VALUES list.
        Insert = Insert & "," & transactionOperation.TransactionCode.ToString
        Insert = Insert & "," & transactionOperation.OperationDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        Insert = Insert & "," & transactionOperation.MainCurrencyCode.VBtoSQL
        Insert = Insert & "," & transactionOperation.Amount.VBtoSQL
        Insert = Insert & "," & transactionOperation.Difference.VBtoSQL
        Insert = Insert & "," & transactionOperation.ContractCustomerCompanyCode.VBtoSQL
        Insert = Insert & "," & transactionOperation.ContractCustomerCode.VBtoSQL
        Insert = Insert & "," & transactionOperation.Voucher.VBtoSQL
        Insert = Insert & "," & transactionOperation.ClientCompanyCode.VBtoSQL
        Insert = Insert & "," & transactionOperation.ClientCode.VBtoSQL
        Insert = Insert & "," & transactionOperation.NumControlTicket
        Insert = Insert & "," & transactionOperation.ExternalRef.VBtoSQL
        ' This closes the VALUES list opened after the column list.
        Insert = Insert & ")"

        ' A transaction is opened only when commit is True; a failed begin skips the INSERT.
        If commit Then
            Result = MDB.BeginTransaction
        End If

        If Result Then
            Result = MDB.ExecuteQuery(Insert)
        End If

        ' EndTransaction is given the final Result, so a failed insert and a successful one end
        ' the transaction according to that outcome.
        If commit Then
            GGlobal.MDB.EndTransaction(Result)
        End If

        ' Info reads InternalRef through Value.ToString because the key is a GBDouble in
        ' transaction operations.
        If Not Result Then
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "AddNewTransactionOperation"
            GAI.Error.Info = transactionOperation.CompanyCode.Value & " " & transactionOperation.CashState_InternalRef.Value & " " & transactionOperation.InternalRef.Value.ToString
        End If

        Return (Result)

    End Function

    ''' <summary>
    ''' Deletes the TransactionOpe row matching the three key fields of transactionOperation, using
    ''' no other member, with the same transaction and error handling as the other writes.
    ''' </summary>
    Public Function DeleteTransactionOperation(ByVal transactionOperation As GTransactionOperation, ByVal commit As Boolean) _
                                        As Boolean
        Dim MyDelete As String
        Dim Result As Boolean

        Result = True
        'Instruction SQL
        MyDelete = " DELETE FROM TransactionOpe "

        'Clé primaire
        MyDelete = MyDelete & " WHERE CompanyCode" & transactionOperation.CompanyCode.VBtoSQLEgal
        MyDelete = MyDelete & " AND CashState_InternalRef" & transactionOperation.CashState_InternalRef.VBtoSQLEgal
        ' InternalRef is a GBDouble, so its literal comes from VBtoSQL rather than from plain
        ' concatenation as in DeleteOrderOperation.
        MyDelete = MyDelete & " AND InternalRef=" & transactionOperation.InternalRef.VBtoSQL


        ' With commit False the delete relies on the caller's transaction handling.
        If commit Then
            Result = MDB.BeginTransaction
        End If

        If Result Then
            Result = MDB.ExecuteQuery(MyDelete)
        End If

        If commit Then
            GGlobal.MDB.EndTransaction(Result)
        End If

        If Not Result Then
            GAI.Error.Class = "GMAccount"
            GAI.Error.Method = "DeleteTransactionOperation"
            GAI.Error.Info = transactionOperation.CompanyCode.Value & " " & transactionOperation.CashState_InternalRef.Value & " " & transactionOperation.InternalRef.Value.ToString
        End If
        Return (Result)

    End Function

    ''' <summary>
    ''' Rewrites the 15 non-key columns of one TransactionOpe row, the same columns
    ''' AddNewTransactionOperation inserts minus the three key fields. The row is found by key, and
    ''' transaction handling matches the other write methods.
    ''' </summary>
    Public Function UpdateTransactionOperation(ByVal transactioOperation As GTransactionOperation, ByVal commit As Boolean) _
                                   As Boolean
        Dim MyUpdate As String
        Dim Result As Boolean

        Result = True

        MyUpdate = " UPDATE TransactionOpe SET "
        MyUpdate = MyUpdate & " CashDeskCode=" & transactioOperation.CashDeskCode.VBtoSQL
        MyUpdate = MyUpdate & ", CashDeskModelCode=" & transactioOperation.CashDeskModelCode.VBtoSQL
        MyUpdate = MyUpdate & ", UserCode=" & transactioOperation.UserCode.VBtoSQL
        ' TransactionCode and NumControlTicket are appended unquoted, as in the insert.
        MyUpdate = MyUpdate & ", TransactionCode = " & transactioOperation.TransactionCode
        MyUpdate = MyUpdate & ", OperationDate = " & transactioOperation.OperationDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
        MyUpdate = MyUpdate & ", MainCurrencyCode = " & transactioOperation.MainCurrencyCode.VBtoSQL
        MyUpdate = MyUpdate & ", Amount = " & transactioOperation.Amount.VBtoSQL
        MyUpdate = MyUpdate & ", Difference = " & transactioOperation.Difference.VBtoSQL
        MyUpdate = MyUpdate & ", ContractCustomerCompanyCode = " & transactioOperation.ContractCustomerCompanyCode.VBtoSQL
        MyUpdate = MyUpdate & ", ContractCustomerCode = " & transactioOperation.ContractCustomerCode.VBtoSQL
        MyUpdate = MyUpdate & ", Voucher = " & transactioOperation.Voucher.VBtoSQL
        MyUpdate = MyUpdate & ", ClientCompanyCode = " & transactioOperation.ClientCompanyCode.VBtoSQL
        MyUpdate = MyUpdate & ", ClientCode = " & transactioOperation.ClientCode.VBtoSQL
        MyUpdate = MyUpdate & ", NumControlTicket = " & transactioOperation.NumControlTicket
        MyUpdate = MyUpdate & ",ExternalRef = " & transactioOperation.ExternalRef.VBtoSQL

        'Clé primaire
        MyUpdate = MyUpdate & " WHERE CompanyCode" & transactioOperation.CompanyCode.VBtoSQLEgal
        ' VBtoSQLEgal supplies the operator for the string keys, and the GBDouble InternalRef gets
        ' "=" plus its VBtoSQL literal.
        MyUpdate = MyUpdate & " AND CashState_InternalRef" & transactioOperation.CashState_InternalRef.VBtoSQLEgal
        MyUpdate = MyUpdate & " AND InternalRef=" & transactioOperation.InternalRef.VBtoSQL


        ' The same pattern applies: begin only when commit is True, skip the query if that fails,
        ' then end with Result.
        If commit Then
            Result = MDB.BeginTransaction
        End If
        If Result Then
            Result = MDB.ExecuteQuery(MyUpdate)
        End If

        If commit Then
            GGlobal.MDB.EndTransaction(Result)
        End If

        ' Info holds the three key values separated by spaces, with InternalRef taken from its
        ' GBDouble Value.
        If Not Result Then
            GAI.Error.Class = "GMOrderOperation"
            GAI.Error.Method = "UpdateOrderOperation"
            GAI.Error.Info = transactioOperation.CompanyCode.Value & " " & transactioOperation.CashState_InternalRef.Value & " " & transactioOperation.InternalRef.Value.ToString
        End If

        Return (Result)

    End Function

    ''' <summary>
    ''' Loads one TransactionOpe row by key into transactionOperation in place. It follows the
    ''' one-row rule of FindOrderOperation and reports with EFindTransactionOperation. It selects
    ''' the same 18 columns the insert writes, so a row added by AddNewTransactionOperation can be
    ''' read back completely.
    ''' </summary>
    Public Function FindTransactionOperation(ByVal CompanyCode As GBasic.GBString, ByVal CashStateRef As GBasic.GBString,
                                   ByVal InternalRef As GBasic.GBDouble, ByRef transactionOperation As GTransactionOperation) _
                                   As Boolean
        Dim MySelect As String
        Dim Result As Boolean
        Dim MyResult As GBasic.GMDBResultSet = Nothing
        Dim MyRowAffected As Integer

        Result = True

        MySelect = "SELECT CompanyCode, CashState_InternalRef, InternalRef, CashDeskCode, "
        MySelect = MySelect & "CashDeskModelCode, UserCode, TransactionCode, OperationDate, MainCurrencyCode, Amount, Difference, "
        MySelect = MySelect & " ContractCustomerCompanyCode, ContractCustomerCode, Voucher, ClientCompanyCode, ClientCode, "
        ' WHERE is appended right after FROM. The string keys use VBtoSQLEgal and the GBDouble key
        ' uses VBtoSQL on the next lines.
        MySelect = MySelect & "NumControlTicket, ExternalRef FROM TransactionOpe WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
        MySelect = MySelect & " AND CashState_InternalRef" & CashStateRef.VBtoSQLEgal
        MySelect = MySelect & " AND InternalRef=" & InternalRef.VBtoSQL

        Result = MDB.ExecuteQueryWithResult(MySelect, MyResult, MyRowAffected)
        If Result Then
            ' Exactly one matching row is required; any other count sets GAI.Error and returns
            ' False with transactionOperation unchanged.
            If MyRowAffected <> 1 Then
                GAI.Error.Init(MMessage, EGDDomain.EGDDGMAccount, ErrorLabel.EFindTransactionOperation, EErrorLevel.elError, "GMAccount", "FindTransactionOperation", CompanyCode.Value & " " & CashStateRef.Value & " " & InternalRef.Value.ToString, "", 0, "")
                Result = False
            Else
                ' TransactionCode and NumControlTicket are assigned straight from the column
                ' value. The other members go through SQLToVB or the Value of their wrappers.
                transactionOperation.CompanyCode.SQLToVB(MyResult.rdoColumns("CompanyCode").Value)
                transactionOperation.CashState_InternalRef.SQLToVB(MyResult.rdoColumns("CashState_InternalRef").Value)
                transactionOperation.InternalRef.Value = MyResult.rdoColumns("InternalRef").Value
                transactionOperation.CashDeskCode.SQLToVB(MyResult.rdoColumns("CashDeskCode").Value)
                transactionOperation.CashDeskModelCode.SQLToVB(MyResult.rdoColumns("CashDeskModelCode").Value)
                transactionOperation.UserCode.SQLToVB(MyResult.rdoColumns("UserCode").Value)
                transactionOperation.TransactionCode = MyResult.rdoColumns("TransactionCode").Value
                transactionOperation.OperationDate.Value = MyResult.rdoColumns("OperationDate").Value
                transactionOperation.Amount.Value = MyResult.rdoColumns("Amount").Value
                transactionOperation.Difference.Value = MyResult.rdoColumns("Difference").Value
                transactionOperation.MainCurrencyCode.SQLToVB(MyResult.rdoColumns("MainCurrencyCode").Value)
                transactionOperation.NumControlTicket = MyResult.rdoColumns("NumControlTicket").Value
                transactionOperation.ContractCustomerCompanyCode.SQLToVB(MyResult.rdoColumns("ContractCustomerCompanyCode").Value)
                transactionOperation.ContractCustomerCode.SQLToVB(MyResult.rdoColumns("ContractCustomerCode").Value)
                transactionOperation.Voucher.SQLToVB(MyResult.rdoColumns("Voucher").Value)
                transactionOperation.ClientCompanyCode.SQLToVB(MyResult.rdoColumns("ClientCompanyCode").Value)
                transactionOperation.ClientCode.SQLToVB(MyResult.rdoColumns("ClientCode").Value)
                transactionOperation.ExternalRef.SQLToVB(MyResult.rdoColumns("ExternalRef").Value)

            End If
        End If

        ' The result set is closed whenever one was returned, whether the row count was accepted
        ' or not.
        If Not MyResult Is Nothing Then MyResult.Close()

        Return (Result)

    End Function

    ''' <summary>
    ''' Looks up the CashState row of CompanyCode whose AccountingDate equals ADate and fills
    ''' CashState through InitCashState. The result set is held in MyResultCashState, class state
    ''' rather than a local. This method closes it only when no row matched and passes it on open
    ''' when rows are found. Returns False on query failure or zero rows, without setting GAI.Error
    ''' here. Several matching rows are not rejected by this method.
    ''' </summary>
    Public Function FindFirstCashState(ByVal CompanyCode As GBString, ByVal ADate As GBDate,
                                       ByRef CashState As GCashState) As Boolean
        Dim MySelect As String
        Dim MyRowAffected As Integer
        Dim Result As Boolean

        Result = True

        MySelect = " SELECT CompanyCode,InternalRef,UserCode,CashDeskCode,CashDeskModelCode,PositionNumber,"
        MySelect = MySelect & " CreationDate,AccountingDate,Status,FirstAdjustTransaction,NumFirstTicket,"
        MySelect = MySelect & " NumLastTicket,StartCash,StartCashCurrency,StartCashRemark,BAlreadySent,Signature"
        MySelect = MySelect & " FROM CashState "
        MySelect = MySelect & " WHERE CompanyCode" & CompanyCode.VBtoSQLEgal
        ' AccountingDate is compared through DateVBtoSQL, the conversion used for the validity
        ' dates, not DateTimeVBtoSQL.
        MySelect = MySelect & " AND AccountingDate=" & ADate.DateVBtoSQL(GGlobal.MDB.BaseType)

        Result = MDB.ExecuteQueryWithResult(MySelect, MyResultCashState, MyRowAffected)
        If Result Then
            ' Only the zero-row path closes the result set before returning False.
            If MyRowAffected = 0 Then
                MyResultCashState.Close()
                Result = False
            Else
                ' The open result set and CashState go to InitCashState, and this method does not
                ' close the set on this path.
                InitCashState(MyResultCashState, CashState)
            End If
        End If

        Return (Result)

    End Function

End Class
