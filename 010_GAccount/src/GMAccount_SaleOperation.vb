' Turns a GSaleOperation into hand-built SQL text that inserts, updates, deletes and reads rows of
' the SaleOperation table, and inserts child rows into SaleMoreInfo keyed by a sale's three-part
' identity. Each writer follows the same path: build the statement, optionally open a transaction
' on the shared GGlobal.MDB connection, run it, close the transaction with the outcome, then fill
' GGlobal.GAI.Error on failure and return a Boolean. Optional links and the tax amount are held in
' memory with a marker: 0 for the two linked InternalRef values, and the null flag for TaxAmount.
' That marker becomes SQL NULL on write and is restored from NULL on read, so the writers and
' FindSaleOperation must keep the mapping in step. Dates and the BInvoice, BDiscount,
' IsAlreadyStored and Deposit fields are formatted with MDB.BaseType so the literal text suits the
' database behind the connection.
Imports System.Data.SqlClient

Imports GSale.GDeclaration

Imports GBasic
Imports GBasic.GDeclaration
Imports GBasic.GString
Imports GBasic.GDouble
Imports GBasic.GDateTime

Partial Public Class GMAccount

  ''' <summary>
  ''' Inserts one SaleOperation row from every field of the object. The column list and the VALUES
  ''' list are matched by position, so a column that is added, removed or moved must change in both
  ''' places. The optional values are appended after the first fixed block in the same order as
  ''' their columns. With GCommit False the statement runs inside whatever transaction the caller
  ''' holds, and Result starting True lets it run; with GCommit True this call opens and closes its
  ''' own transaction.
  ''' </summary>
  Public Function AddNewSaleOperation(ByVal SaleOperation As GSaleOperation, ByVal GCommit As Boolean) As Boolean
    ' ---------------------------------------------------------------------------------------------
    ' procedure to add a new row in table SaleOperation
    ' ---------------------------------------------------------------------------------------------
    Dim SqlStr As String
    Dim Result As Boolean = True

    ' init sql string
    SqlStr = "INSERT INTO SaleOperation (" + "CompanyCode" + "," + "CashState_InternalRef" + "," + "InternalRef" + "," + _
             "CashDeskCode" + "," + "CashDeskModelCode" + "," + "UserCode" + "," + "TransactionCode" + "," + _
             "OperationDate" + "," + "OperationType" + "," + "NumFirstTicket" + "," + "StartValidityDate" + "," + _
             "EndValidityDate" + "," + "Amount" + "," + "Difference" + "," + "RateTax" + "," + _
             "DiscountRate" + "," + "TicketCompanyCode" + "," + "TicketCode" + "," + "TicketMinUnit" + "," + _
             "TicketQuantity" + "," + "TicketUsage" + "," + "TicketPrice" + "," + "CurrencyTicketPrice" + "," + _
             "CurrencyAmount" + "," + "CurrencyCode" + "," + "NumControlTicket" + "," + "PriceGroupCompanyCode" + "," + _
             "PriceGroupCode" + "," + "MainCurrencyCode" + "," + "ContractCustomerCompanyCode" + "," + "ContractCustomerCode" + "," + _
             "Voucher" + "," + "MSaleOperation_CompanyCode" + "," + "MSaleOperation_CashStateRef" + "," + _
             "MSaleOperation_InternalRef" + "," + "PaymentOperation_CompanyCode" + "," + _
             "PaymentOperation_CashStateRef" + "," + _
             "PaymentOperation_InternalRef" + "," + "BInvoice" + "," + "BDiscount" + "," + "TaxAmount" + "," + _
             "RealNumberOfPrinted" + "," + "RealNumberOfDuplicate" + "," + _
             "ClientCompanyCode" + "," + "ClientCode" + "," + _
             "OrderCompanyCode" + "," + "OrderCode" + "," + "NumberOfUnit" + "," + _
             "IsAlreadyStored" + "," + "Deposit" + "," + "ExternalRef" + ")" + _
             " VALUES (" + SaleOperation.CompanyCode.VBtoSQL + "," + SaleOperation.CashState_InternalRef.VBtoSQL + "," + _
             CStr(SaleOperation.InternalRef) + "," + SaleOperation.CashDeskCode.VBtoSQL + "," + _
             SaleOperation.CashDeskModelCode.VBtoSQL + "," + SaleOperation.UserCode.VBtoSQL + "," + _
             CStr(SaleOperation.TransactionCode) + "," + _
             SaleOperation.OperationDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType) + "," + _
             CStr(SaleOperation.OperationType) + "," + CStr(SaleOperation.NumFirstTicket) + "," + _
             SaleOperation.StartValidityDate.DateVBtoSQL(GGlobal.MDB.BaseType) + "," + _
             SaleOperation.EndValidityDate.DateVBtoSQL(GGlobal.MDB.BaseType) + "," + _
             SaleOperation.Amount.VBtoSQL + "," + SaleOperation.Difference.VBtoSQL + "," + _
             SaleOperation.RateTax.VBtoSQL + "," + SaleOperation.DiscountRate.VBtoSQL + "," + _
             SaleOperation.TicketCompanyCode.VBtoSQL + "," + _
             SaleOperation.TicketCode.VBtoSQL + "," + CStr(SaleOperation.TicketMinUnit) + "," + _
             CStr(SaleOperation.TicketQuantity) + "," + CStr(SaleOperation.TicketUsage) + "," + _
             SaleOperation.TicketPrice.VBtoSQL + "," + SaleOperation.CurrencyTicketPrice.VBtoSQL + "," + _
             SaleOperation.CurrencyAmount.VBtoSQL + "," + SaleOperation.CurrencyCode.VBtoSQL + "," + _
             CStr(SaleOperation.NumControlTicket) + "," + SaleOperation.PriceGroupCompanyCode.VBtoSQL + "," + _
             SaleOperation.PriceGroupCode.VBtoSQL + "," + SaleOperation.MainCurrencyCode.VBtoSQL + "," + _
             SaleOperation.ContractCustomerCompanyCode.VBtoSQL + "," + _
             SaleOperation.ContractCustomerCode.VBtoSQL + "," + SaleOperation.Voucher.VBtoSQL + "," + _
             SaleOperation.MSaleOperation_CompanyCode.VBtoSQL + "," + _
             SaleOperation.MSaleOperation_CashStateRef.VBtoSQL

    ' A link value of 0 means no linked sale operation and is written as NULL; any other value
    ' goes in as its CStr text, so 0 gives ",NULL" and 42 gives ",42". FindSaleOperation reads
    ' NULL back as 0, so 0 itself can never be stored as a real link.
    If SaleOperation.MSaleOperation_InternalRef = 0 Then
      ' set to null
      SqlStr = SqlStr + ",NULL"
    Else
      SqlStr = SqlStr + "," + CStr(SaleOperation.MSaleOperation_InternalRef)
    End If

    SqlStr = SqlStr + "," + SaleOperation.PaymentOperation_CompanyCode.VBtoSQL + "," + _
             SaleOperation.PaymentOperation_CashStateRef.VBtoSQL

    ' Same 0-to-NULL rule for the payment operation link, placed right after its two code columns
    ' to keep the positional order.
    If SaleOperation.PaymentOperation_InternalRef = 0 Then
      ' set to null
      SqlStr = SqlStr + ",NULL"
    Else
      SqlStr = SqlStr + "," + CStr(SaleOperation.PaymentOperation_InternalRef)
    End If

    ' These fields take the database type so their literal matches what that engine accepts. The
    ' UPDATE uses the same call, and FindSaleOperation decodes them with the same type.
    SqlStr = SqlStr + "," + SaleOperation.BInvoice.VBtoSQL(GGlobal.MDB.BaseType) + "," + SaleOperation.BDiscount.VBtoSQL(GGlobal.MDB.BaseType)

    ' TaxAmount carries its own null flag instead of a marker number, so a real tax of 0 is
    ' written as 0 while an unset amount is written as NULL.
    If SaleOperation.TaxAmount.DoubleIsNull Then
      ' set to null
      SqlStr = SqlStr + ",NULL"
    Else
      SqlStr = SqlStr + "," + SaleOperation.TaxAmount.VBtoSQL
    End If

    ' The printed and duplicate counters have no NULL case and are written as their current number
    ' every time.
    SqlStr = SqlStr + "," + CStr(SaleOperation.RealNumberOfPrinted) + "," + CStr(SaleOperation.RealNumberOfDuplicate)

    SqlStr = SqlStr + "," + SaleOperation.ClientCompanyCode.VBtoSQL + "," + SaleOperation.ClientCode.VBtoSQL

    SqlStr = SqlStr + "," + SaleOperation.OrderCompanyCode.VBtoSQL + "," + SaleOperation.OrderCode.VBtoSQL

    ' The last four values follow the column order NumberOfUnit, IsAlreadyStored, Deposit,
    ' ExternalRef.
    SqlStr = SqlStr + "," + CStr(SaleOperation.NumberOfUnit) + "," + SaleOperation.IsAlreadyStored.VBtoSQL(GGlobal.MDB.BaseType) + "," + SaleOperation.Deposit.VBtoSQL(GGlobal.MDB.BaseType) + "," + SaleOperation.ExternalRef.VBtoSQL

    ' Closes the VALUES list; no trailing comma is ever emitted because each step above prefixes
    ' its own separator.
    SqlStr = SqlStr + ")"

    ' A transaction is opened here only when the caller asks for a commit; a failed
    ' BeginTransaction makes Result False, which skips the query.
    If GCommit Then
      Result = GGlobal.MDB.BeginTransaction
    End If

    ' Runs the insert when no transaction was requested, or when the requested one opened.
    If Result Then
      Result = GGlobal.MDB.ExecuteQuery(SqlStr)
    End If

    ' EndTransaction is called whenever a transaction was requested, even if BeginTransaction
    ' itself failed, and it receives Result so it can end according to whether the insert
    ' succeeded.
    If GCommit Then
      GGlobal.MDB.EndTransaction(Result)
    End If

    ' On failure only Class, Method and an Info text built from the sale's cash state reference
    ' and InternalRef are set on the shared error object, and the caller receives False.
    If Not Result Then
      GGlobal.GAI.Error.Class = "GMAccount"
      GGlobal.GAI.Error.Method = "AddNewSaleOperation"
      GGlobal.GAI.Error.Info = SaleOperation.CashState_InternalRef.Value + " - " + CStr(SaleOperation.InternalRef)
    End If

    Return Result

  End Function

  ''' <summary>
  ''' Rewrites every non-key column of the row identified by CompanyCode, CashState_InternalRef and
  ''' InternalRef. Those three are used only in the WHERE clause, so this call cannot change a
  ''' sale's identity. Success is whatever ExecuteQuery reports; no count of changed rows is checked
  ''' here.
  ''' </summary>
  Public Function UpdateSaleOperation(ByVal SaleOperation As GSaleOperation, ByVal GCommit As Boolean) As Boolean
    ' ---------------------------------------------------------------------------------------------
    ' procedure to Update a the row SaleOperation corresponding to the SaleOperation passed
    ' ---------------------------------------------------------------------------------------------
    Dim SqlStr As String
    Dim Result As Boolean = True

    ' Each later fragment begins with a comma, so the first SET item must stay without one.
    SqlStr = " UPDATE SaleOperation SET "

    SqlStr += " CashDeskCode=" + SaleOperation.CashDeskCode.VBtoSQL
    SqlStr += ", CashDeskModelCode=" + SaleOperation.CashDeskModelCode.VBtoSQL
    SqlStr += ", UserCode=" + SaleOperation.UserCode.VBtoSQL
    SqlStr += ", TransactionCode = " + CStr(SaleOperation.TransactionCode)
    SqlStr += ", OperationDate = " + SaleOperation.OperationDate.DateTimeVBtoSQL(GGlobal.MDB.BaseType)
    SqlStr += ", OperationType = " + CStr(SaleOperation.OperationType)
    SqlStr += ", NumFirstTicket = " + CStr(SaleOperation.NumFirstTicket)
    SqlStr += ", StartValidityDate = " + SaleOperation.StartValidityDate.DateVBtoSQL(GGlobal.MDB.BaseType)
    SqlStr += ", EndValidityDate = " + SaleOperation.EndValidityDate.DateVBtoSQL(GGlobal.MDB.BaseType)
    SqlStr += ", Amount = " + SaleOperation.Amount.VBtoSQL
    SqlStr += ", Difference = " + SaleOperation.Difference.VBtoSQL
    SqlStr += ", RateTax = " + SaleOperation.RateTax.VBtoSQL
    SqlStr += ", DiscountRate = " + SaleOperation.DiscountRate.VBtoSQL
    SqlStr += ", TicketCompanyCode = " + SaleOperation.TicketCompanyCode.VBtoSQL
    SqlStr += ", TicketCode = " + SaleOperation.TicketCode.VBtoSQL
    SqlStr += ", TicketMinUnit = " + CStr(SaleOperation.TicketMinUnit)
    SqlStr += ", TicketQuantity = " + CStr(SaleOperation.TicketQuantity)
    SqlStr += ", TicketUsage = " + CStr(SaleOperation.TicketUsage)
    SqlStr += ", TicketPrice = " + SaleOperation.TicketPrice.VBtoSQL
    SqlStr += ", CurrencyAmount = " + SaleOperation.CurrencyAmount.VBtoSQL
    SqlStr += ", CurrencyTicketPrice = " + SaleOperation.CurrencyTicketPrice.VBtoSQL
    SqlStr += ", CurrencyCode = " + SaleOperation.CurrencyCode.VBtoSQL
    SqlStr += ", MainCurrencyCode = " + SaleOperation.MainCurrencyCode.VBtoSQL
    SqlStr += ", NumControlTicket = " + CStr(SaleOperation.NumControlTicket)
    SqlStr += ", RealNumberOfPrinted = " + CStr(SaleOperation.RealNumberOfPrinted)
    SqlStr += ", RealNumberOfDuplicate = " + CStr(SaleOperation.RealNumberOfDuplicate)
    SqlStr += ", PriceGroupCompanyCode = " + SaleOperation.PriceGroupCompanyCode.VBtoSQL
    SqlStr += ", PriceGroupCode = " + SaleOperation.PriceGroupCode.VBtoSQL
    SqlStr += ", ContractCustomerCompanyCode = " + SaleOperation.ContractCustomerCompanyCode.VBtoSQL
    SqlStr += ", ContractCustomerCode = " + SaleOperation.ContractCustomerCode.VBtoSQL
    SqlStr += ", Voucher = " + SaleOperation.Voucher.VBtoSQL

    SqlStr += ", ClientCompanyCode = " + SaleOperation.ClientCompanyCode.VBtoSQL
    SqlStr += ", ClientCode = " + SaleOperation.ClientCode.VBtoSQL

    SqlStr += ", OrderCompanyCode = " + SaleOperation.OrderCompanyCode.VBtoSQL
    SqlStr += ", OrderCode = " + SaleOperation.OrderCode.VBtoSQL

    SqlStr += ", BInvoice = " + SaleOperation.BInvoice.VBtoSQL(GGlobal.MDB.BaseType)
    SqlStr += ", BDiscount = " + SaleOperation.BDiscount.VBtoSQL(GGlobal.MDB.BaseType)

    SqlStr += ", MSaleOperation_CompanyCode = " + SaleOperation.MSaleOperation_CompanyCode.VBtoSQL
    SqlStr += ", MSaleOperation_CashStateRef = " + SaleOperation.MSaleOperation_CashStateRef.VBtoSQL

    ' Same marker rule as the insert: 0 clears the link to NULL, and anything else is written as a
    ' number.
    If SaleOperation.MSaleOperation_InternalRef = 0 Then
      SqlStr += ", MSaleOperation_InternalRef = NULL"
    Else
      SqlStr += ", MSaleOperation_InternalRef = " + CStr(SaleOperation.MSaleOperation_InternalRef)
    End If

    SqlStr += ", PaymentOperation_CompanyCode = " + SaleOperation.PaymentOperation_CompanyCode.VBtoSQL
    SqlStr += ", PaymentOperation_CashStateRef = " + SaleOperation.PaymentOperation_CashStateRef.VBtoSQL

    If SaleOperation.PaymentOperation_InternalRef = 0 Then
      SqlStr += ", PaymentOperation_InternalRef = NULL "
    Else
      SqlStr += ", PaymentOperation_InternalRef = " + CStr(SaleOperation.PaymentOperation_InternalRef)
    End If

    ' The null flag is written as NULL and any other value as the number, matching the insert.
    If SaleOperation.TaxAmount.DoubleIsNull Then
      ' set to null
      SqlStr = SqlStr + ", TaxAmount = NULL"
    Else
      SqlStr = SqlStr + ", TaxAmount = " + SaleOperation.TaxAmount.VBtoSQL
    End If

    SqlStr += ", NumberOfUnit=" + CStr(SaleOperation.NumberOfUnit)
    SqlStr += ", IsAlreadyStored=" + SaleOperation.IsAlreadyStored.VBtoSQL(GGlobal.MDB.BaseType)
    SqlStr += ", Deposit=" + SaleOperation.Deposit.VBtoSQL(GGlobal.MDB.BaseType)
    SqlStr += ", ExternalRef = " + SaleOperation.ExternalRef.VBtoSQL

    ' VBtoSQLEgal is appended straight after the column name, so it supplies both the comparison
    ' and the value. The numeric InternalRef uses a literal "=" instead.
    SqlStr += " WHERE CompanyCode" + SaleOperation.CompanyCode.VBtoSQLEgal
    SqlStr += " AND CashState_InternalRef" + SaleOperation.CashState_InternalRef.VBtoSQLEgal
    SqlStr += " AND InternalRef=" + CStr(SaleOperation.InternalRef)

    ' Same transaction handling as the insert: a transaction of its own only when GCommit is True,
    ' closed with the result even if opening failed.
    If GCommit Then
      Result = GGlobal.MDB.BeginTransaction
    End If

    If Result Then
      Result = GGlobal.MDB.ExecuteQuery(SqlStr)
    End If

    If GCommit Then
      GGlobal.MDB.EndTransaction(Result)
    End If

    If Not Result Then
      GGlobal.GAI.Error.Class = "GMAccount"
      GGlobal.GAI.Error.Method = "UpdateSaleOperation"
      GGlobal.GAI.Error.Info = SaleOperation.CompanyCode.Value + " " + SaleOperation.CashState_InternalRef.Value + CStr(SaleOperation.InternalRef)
    End If

    Return Result

  End Function

  ''' <summary>
  ''' Removes the row matching the three-part key. Rows in SaleMoreInfo that point at this sale are
  ''' not touched by this method.
  ''' </summary>
  Public Function DeleteSaleOperation(ByVal SaleOperation As GSaleOperation, ByVal GCommit As Boolean) As Boolean
    ' ---------------------------------------------------------------------------------------------
    ' procedure to Delete a the row SaleOperation corresponding to the SaleOperation passed
    ' ---------------------------------------------------------------------------------------------
    Dim SqlStr As String
    Dim Result As Boolean = True

    ' init sql string
    SqlStr = " DELETE FROM SaleOperation "
    ' Same key filter as UpdateSaleOperation, so an object that was inserted or found can be
    ' passed straight in to remove its row.
    SqlStr += " WHERE CompanyCode" + SaleOperation.CompanyCode.VBtoSQLEgal
    SqlStr += " AND CashState_InternalRef" + SaleOperation.CashState_InternalRef.VBtoSQLEgal
    SqlStr += " AND InternalRef=" + CStr(SaleOperation.InternalRef)

    If GCommit Then
      Result = GGlobal.MDB.BeginTransaction
    End If

    If Result Then
      Result = GGlobal.MDB.ExecuteQuery(SqlStr)
    End If

    If GCommit Then
      GGlobal.MDB.EndTransaction(Result)
    End If

    If Not Result Then
      GGlobal.GAI.Error.Class = "GMAccount"
      GGlobal.GAI.Error.Method = "DeleteSaleOperation"
      GGlobal.GAI.Error.Info = SaleOperation.CompanyCode.Value + " " + SaleOperation.CashState_InternalRef.Value + " " + CStr(SaleOperation.InternalRef)
    End If

    Return Result

  End Function

  ''' <summary>
  ''' Reads one row by its three-part key into the caller's SaleOperation, which is filled in place
  ''' rather than replaced. Returns True only when the query succeeds and exactly one row matches.
  ''' </summary>
  Public Function FindSaleOperation(ByVal CompanyCode As GBasic.GBString, ByVal CashStateRef As GBasic.GBString, _
                                    ByVal InternalRef As Double, ByRef SaleOperation As GSaleOperation) As Boolean
    ' ---------------------------------------------------------------------------------------------
    ' procedure read a  row SaleOperation corresponding to the index passed
    ' ---------------------------------------------------------------------------------------------
    Dim SqlStr As String
    Dim rs As GBasic.GMDBResultSet = Nothing
    Dim Result As Boolean = True
    Dim NbRows As Integer

    ' init sql string
    SqlStr = " SELECT" + _
             " " + "CompanyCode" + "," + "CashState_InternalRef" + "," + "InternalRef" + "," + _
             "CashDeskCode" + "," + "CashDeskModelCode" + "," + _
             "UserCode" + "," + "TransactionCode" + "," + "OperationDate" + "," + _
             "OperationType" + "," + "NumFirstTicket" + "," + "StartValidityDate" + "," + _
             "EndValidityDate" + "," + "Amount" + "," + "Difference" + "," + "RateTax" + "," + "DiscountRate" + "," + _
             "TicketCompanyCode" + "," + "TicketCode" + "," + "TicketMinUnit" + "," + "TicketQuantity" + "," + _
             "TicketUsage" + "," + "TicketPrice" + "," + "CurrencyAmount" + "," + "CurrencyTicketPrice" + "," + "CurrencyCode" + "," + "NumControlTicket" + "," + _
             "MSaleOperation_CashStateRef" + "," + _
             "PriceGroupCompanyCode" + "," + "PriceGroupCode" + "," + _
             "MainCurrencyCode" + "," + _
             "ContractCustomerCompanyCode" + "," + "MSaleOperation_CompanyCode" + "," + "ContractCustomerCode" + "," + "Voucher" + "," + _
             "MSaleOperation_InternalRef" + "," + "PaymentOperation_CompanyCode" + "," + _
             "PaymentOperation_CashStateRef" + "," + _
             "PaymentOperation_InternalRef" + "," + "BInvoice" + "," + "BDiscount" + "," + _
             "TaxAmount" + "," + "RealNumberOfPrinted" + "," + "RealNumberOfDuplicate" + "," + _
             "ClientCompanyCode" + "," + "ClientCode" + "," + _
             "OrderCompanyCode" + "," + "OrderCode" + "," + "NumberOfUnit" + "," + _
             "IsAlreadyStored" + "," + "Deposit" + "," + _
             "ExternalRef" + _
             " FROM SaleOperation"
    ' The key filter mirrors the one used by update and delete, with the CashStateRef argument
    ' compared against the CashState_InternalRef column.
    SqlStr += " WHERE CompanyCode" + CompanyCode.VBtoSQLEgal
    SqlStr += " AND CashState_InternalRef" + CashStateRef.VBtoSQLEgal
    SqlStr += " AND InternalRef=" + CStr(InternalRef)

    ' rs and NbRows are both filled by this call, and the row count is checked before
    ' any field is read.
    Result = GGlobal.MDB.ExecuteQueryWithResult(SqlStr, rs, NbRows)

    If Result Then
      ' Both 0 rows and more than one row count as not found. The error object is initialised as a
      ' critical row-not-found error with the key as info, and SaleOperation keeps whatever it
      ' held before.
      If NbRows <> 1 Then
        GGlobal.GAI.Error.Init(GGlobal.MMessage, GlobalMsgError.C_ROW_NOT_FOUND, ENumOptionEventLog.STDError, EErrorLevel.ERROR_CRITICAL, "GMAccount", "FindSaleOperation", CompanyCode.Value + " " + CashStateRef.Value + " " + CStr(InternalRef), "", 0, "")
        Result = False
      Else
        ' Fields are copied by column name, so their order here need not match the SELECT list,
        ' but every column read below must be selected above.
        SaleOperation.CompanyCode.SQLToVB(rs("CompanyCode").Value)
        SaleOperation.CashState_InternalRef.SQLToVB(rs("CashState_InternalRef").Value)
        SaleOperation.InternalRef = rs("InternalRef").Value
        SaleOperation.CashDeskCode.SQLToVB(rs("CashDeskCode").Value)
        SaleOperation.CashDeskModelCode.SQLToVB(rs("CashDeskModelCode").Value)
        SaleOperation.UserCode.SQLToVB(rs("UserCode").Value)
        SaleOperation.TransactionCode = rs("TransactionCode").Value
        SaleOperation.OperationDate.Value = rs("OperationDate").Value
        SaleOperation.OperationType = rs("OperationType").Value
        SaleOperation.NumFirstTicket = rs("NumFirstTicket").Value
        SaleOperation.StartValidityDate.Value = rs("StartValidityDate").Value
        SaleOperation.EndValidityDate.Value = rs("EndValidityDate").Value
        SaleOperation.Amount.Value = rs("Amount").Value
        SaleOperation.Difference.Value = rs("Difference").Value
        SaleOperation.RateTax.Value = rs("RateTax").Value
        SaleOperation.DiscountRate.Value = rs("DiscountRate").Value
        SaleOperation.TicketCompanyCode.SQLToVB(rs("TicketCompanyCode").Value)
        SaleOperation.TicketCode.SQLToVB(rs("TicketCode").Value)
        SaleOperation.TicketMinUnit = rs("TicketMinUnit").Value
        SaleOperation.TicketQuantity = rs("TicketQuantity").Value
        SaleOperation.TicketUsage = rs("TicketUsage").Value
        SaleOperation.TicketPrice.Value = rs("TicketPrice").Value
        SaleOperation.CurrencyTicketPrice.Value = rs("CurrencyTicketPrice").Value
        SaleOperation.CurrencyAmount.Value = rs("CurrencyAmount").Value
        SaleOperation.CurrencyCode.SQLToVB(rs("CurrencyCode").Value)
        SaleOperation.MainCurrencyCode.SQLToVB(rs("MainCurrencyCode").Value)
        SaleOperation.NumControlTicket = rs("NumControlTicket").Value
        SaleOperation.PriceGroupCompanyCode.SQLToVB(rs("PriceGroupCompanyCode").Value)
        SaleOperation.PriceGroupCode.SQLToVB(rs("PriceGroupCode").Value)
        SaleOperation.ContractCustomerCompanyCode.SQLToVB(rs("ContractCustomerCompanyCode").Value)
        SaleOperation.ContractCustomerCode.SQLToVB(rs("ContractCustomerCode").Value)
        SaleOperation.Voucher.SQLToVB(rs("Voucher").Value)
        ' These fields are decoded with the database type, matching how the writers encoded them.
        SaleOperation.BInvoice.SQLToVB(rs("BInvoice"), GGlobal.MDB.BaseType)
        SaleOperation.BDiscount.SQLToVB(rs("BDiscount"), GGlobal.MDB.BaseType)
        SaleOperation.MSaleOperation_CompanyCode.SQLToVB(rs("MSaleOperation_CompanyCode").Value)
        SaleOperation.MSaleOperation_CashStateRef.SQLToVB(rs("MSaleOperation_CashStateRef").Value)

        SaleOperation.ClientCompanyCode.SQLToVB(rs("ClientCompanyCode"))
        SaleOperation.ClientCode.SQLToVB(rs("ClientCode"))

        SaleOperation.OrderCompanyCode.SQLToVB(rs("OrderCompanyCode"))
        SaleOperation.OrderCode.SQLToVB(rs("OrderCode"))

        SaleOperation.NumberOfUnit = rs("NumberOfUnit").Value
        SaleOperation.IsAlreadyStored.SQLToVB(rs("IsAlreadyStored").Value, GGlobal.MDB.BaseType)
        SaleOperation.Deposit.SQLToVB(rs("Deposit").Value, GGlobal.MDB.BaseType)
        SaleOperation.ExternalRef.SQLToVB(rs("ExternalRef").Value)

        ' NULL links come back as 0, the same marker the writers turn into NULL, so a read
        ' followed by an update leaves a missing link missing.
        If IsDBNull(rs("MSaleOperation_InternalRef").Value) Then
          SaleOperation.MSaleOperation_InternalRef = 0
        Else
          SaleOperation.MSaleOperation_InternalRef = rs("MSaleOperation_InternalRef").Value
        End If
        SaleOperation.PaymentOperation_CompanyCode.SQLToVB(rs("PaymentOperation_CompanyCode").Value)
        SaleOperation.PaymentOperation_CashStateRef.SQLToVB(rs("PaymentOperation_CashStateRef").Value)
        If IsDBNull(rs("PaymentOperation_InternalRef").Value) Then
          SaleOperation.PaymentOperation_InternalRef = 0
        Else
          SaleOperation.PaymentOperation_InternalRef = rs("PaymentOperation_InternalRef").Value
        End If

        ' A NULL TaxAmount sets the null flag rather than 0, so a later update of this object
        ' writes NULL again.
        If Not IsDBNull(rs("TaxAmount").Value) Then
          SaleOperation.TaxAmount.Value = rs("TaxAmount").Value
        Else
          SaleOperation.TaxAmount.SetNull()
        End If

      End If

    End If

    ' rs is closed whenever the query produced one, whether or not the row was found. It starts as
    ' Nothing, so this check also covers a call that returned no result set.
    If Not rs Is Nothing Then rs.Close()

    Return Result

  End Function

  ''' <summary>
  ''' Inserts one SaleMoreInfo row tied to a sale. The sale's CompanyCode, CashState_InternalRef and
  ''' InternalRef become the parent key columns, while the InternalRef parameter is the new row's
  ''' own reference. Quantity and NumOrder are Short values written as plain numbers.
  ''' </summary>
  Public Function LinkSaleMoreInfo(ByVal SaleOperation As GSaleOperation, _
                               ByVal MoreInfoCompanyCode As GBasic.GBString, _
                               ByVal MoreInfoCode As GBasic.GBString, _
                               ByVal InternalRef As Double, _
                               ByVal Info As GBasic.GBString, _
                               ByVal Quantity As Short, _
                               ByVal NumOrder As Short, _
                               ByVal GCommit As Boolean) As Boolean
    ' ---------------------------------------------------------------------------------------------
    ' procedure to add a new row in table SaleMoreInfo
    ' ---------------------------------------------------------------------------------------------
    Dim SqlStr As String
    Dim Result As Boolean = True

    ' init sql string
    SqlStr = " INSERT INTO SaleMoreInfo(SaleOperation_CompanyCode,SaleOperation_CashStateRef,SaleOperation_InternalRef,MoreInfoCompanyCode,MoreInfoCode,InternalRef,Info,Quantity,NumOrder)"
    ' & and + both join strings here; the column list above fixes the order of the nine values
    ' that follow.
    SqlStr = SqlStr & " VALUES (" + SaleOperation.CompanyCode.VBtoSQL
    SqlStr = SqlStr & "," + SaleOperation.CashState_InternalRef.VBtoSQL
    SqlStr = SqlStr & "," + CStr(SaleOperation.InternalRef)
    SqlStr = SqlStr & "," + MoreInfoCompanyCode.VBtoSQL
    SqlStr = SqlStr & "," + MoreInfoCode.VBtoSQL
    SqlStr = SqlStr & "," + CStr(InternalRef)
    SqlStr = SqlStr & "," + Info.VBtoSQL
    SqlStr = SqlStr & "," + CStr(Quantity)
    SqlStr = SqlStr & "," + CStr(NumOrder)
    SqlStr = SqlStr & ")"

    ' Same transaction handling as the other writers: opened only for GCommit, and the query is
    ' skipped if opening fails.
    If GCommit Then
      Result = GGlobal.MDB.BeginTransaction
    End If
    If Result Then
      Result = GGlobal.MDB.ExecuteQuery(SqlStr)
    End If

    ' Closed with the outcome whenever one was requested, even when BeginTransaction failed.
    If GCommit Then
      GGlobal.MDB.EndTransaction(Result)
    End If

    If Not Result Then
      GGlobal.GAI.Error.Class = "GMAccount"
      GGlobal.GAI.Error.Method = "LinkSaleMoreInfo"
      GGlobal.GAI.Error.Info = SaleOperation.CompanyCode.Value + " " + SaleOperation.CashState_InternalRef.Value + " " + CStr(SaleOperation.InternalRef)
    End If

    Return Result
  End Function

End Class
