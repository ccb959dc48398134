' Turns a sale-side operation record (GSale.GSOperation) into accounting and client-account
' operation objects, and records a badge history entry for a client's badge when none exists yet.
' InitAccoutingOperation and InitClientSaleOrPaymentOperation choose a per-kind initializer from
' the operation type. Each initializer copies fields, flips signs for cancellations, and clears or
' fills the links to a parent sale, order or payment operation. The sale and order initializers
' also query the database for invoice and discount rows, and those queries key on the company,
' cash state and internal reference copied earlier in the same method. The link helpers are meant
' to run after initialization, because the initializers blank the parent link that the helpers
' then set or reset.
Partial Public Class GMAccount

    ''' <summary>
    ''' Returns True whenever no badge history row needs to be written, and otherwise returns the
    ''' result of inserting one. A False result therefore means only that the insert failed. Each
    ''' check below returns early, so at most one lookup path reaches the insert.
    ''' </summary>
    Private Function BadgeHistoManager(ByVal SaleMoreInfo As GSale.GSSaleMoreInfo, ByVal ClientCode As GBasic.GBString, ByVal deliveryDate As GBasic.GBDate) As Boolean
        Dim NumBadge As String

        NumBadge = GetNumBadge(SaleMoreInfo.Info)
        ' A badge number beginning with BarcodeChipId is accepted as is, and nothing is looked up
        ' or stored for it.
        If NumBadge.StartsWith(BarcodeChipId) Then
            BadgeHistoManager = True
        Else
            Dim Client As New GGCLient.GClient()

            ' If the client cannot be found for this company and code, the method still reports
            ' success and stores nothing.
            If GGCLientGGCGlobal_definst.GGC.FindClient(SaleMoreInfo.CompanyCode, ClientCode, Client) = False Then
                BadgeHistoManager = True
            Else
                Dim SNs As New GBasic.GBString
                ' AndAlso short-circuits, so the serial-number lookup runs only for multi-card
                ' clients. Such a client is skipped only when the lookup succeeds and returns a
                ' non-empty serial; a multi-card client with no serial falls through to the badge
                ' check.
                If Client.CardQuantity = GGCLient.GDeclaration.ECardQuantity.MultiCard AndAlso GGCLientGGCGlobal_definst.GGC.FindSerialNumberFromClient(Client.CompanyCode, Client.Code, False, SNs) AndAlso String.IsNullOrEmpty(SNs.Value) = False Then
                    BadgeHistoManager = True
                Else
                    Dim BadgeHisto As New GGCLient.GBadgeHisto

                    ' An existing history row for this badge number is kept unchanged, so calling
                    ' this method repeatedly for the same badge inserts at most one row.
                    If GGCLientGGCGlobal_definst.GGC.FindBadgeHistoFromSerialNumber(SaleMoreInfo.CompanyCode, New GBasic.GBString(NumBadge), False, BadgeHisto) = True Then
                        BadgeHistoManager = True
                    Else
                        BadgeHisto.CompanyCode.Value = SaleMoreInfo.CompanyCode.Value
                        BadgeHisto.Client_Code.Value = ClientCode.Value
                        BadgeHisto.NumBadge.Value = NumBadge
                        ' CreationDate and the validity end are both taken from Now, while
                        ' DeliveryDate comes from the caller.
                        BadgeHisto.CreationDate.Value = Now
                        BadgeHisto.DeliveryDate.Value = deliveryDate.Value
                        ' Validity runs one calendar year from creation through DateAdd, so a row
                        ' created now expires on the same day and time next year.
                        BadgeHisto.EndValidityDate.Value = DateAdd(DateInterval.Year, 1, Now)
                        ' New rows are marked valid and not manual.
                        BadgeHisto.Valid.Value = True
                        BadgeHisto.Manual.Value = False
                        BadgeHistoManager = BadgeHisto.AddNew(False)
                    End If
                End If
            End If
        End If
    End Function

    ''' <summary>
    ''' Op is late-bound: the per-kind method below receives it as its concrete type, so the caller
    ''' must pass the object class that matches OperationType, or the runtime conversion fails.
    ''' Operation types not listed here leave Op untouched.
    ''' </summary>
    Private Sub InitAccoutingOperation(ByRef SOperation As GSale.GSOperation, ByRef Op As Object)
        Select Case SOperation.OperationType
            Case GSale.GDeclaration.EOperation.Transaction
                InitAccoutingOperationTransaction(SOperation, Op)

            Case GSale.GDeclaration.EOperation.ReportTicket, GSale.GDeclaration.EOperation.ReportTicketCash, GSale.GDeclaration.EOperation.CancelTicket, GSale.GDeclaration.EOperation.CancelTicketCash
                InitAccoutingOperationSale(SOperation, Op)

            Case GSale.GDeclaration.EOperation.PayTicket, GSale.GDeclaration.EOperation.PayTicketCash
                InitAccoutingOperationPayment(SOperation, Op)

            Case GSale.GDeclaration.EOperation.ReportOrder, GSale.GDeclaration.EOperation.ReportOrderCash, GSale.GDeclaration.EOperation.CancelGrTk, GSale.GDeclaration.EOperation.CancelGrTkCash
                InitAccoutingOperationOrder(SOperation, Op)
        End Select
    End Sub
    ''' <summary>
    ''' Copies a transaction operation field by field without any sign change. Unlike the other
    ''' initializers, the contract customer fields are only written when a code is present, so an
    ''' empty code leaves whatever Op already held.
    ''' </summary>
    Private Sub InitAccoutingOperationTransaction(ByRef SOperation As GSale.GSOperation, ByRef Op As GTransactionOperation)
        Op.CompanyCode.Value = SOperation.CompanyCode.Value
        Op.CashState_InternalRef.Value = SOperation.SCashState_InternalRef.Value
        Op.InternalRef.Value = SOperation.InternalRef
        Op.CashDeskCode.Value = SOperation.CashDeskCode.Value
        Op.CashDeskModelCode.Value = SOperation.CashDeskModelCode.Value
        Op.UserCode.Value = SOperation.UserCode.Value
        Op.TransactionCode = SOperation.TransactionCode
        Op.OperationDate.Value = SOperation.OperationDate.Value
        Op.MainCurrencyCode.Value = SOperation.MainCurrencyCode.Value
        Op.Amount.Value = SOperation.Amount.Value
        Op.Difference.Value = SOperation.Difference.Value
        If String.IsNullOrEmpty(SOperation.ContractCustomerCode.Value) = False Then
            Op.ContractCustomerCompanyCode.Value = SOperation.CompanyCode.Value
            Op.ContractCustomerCode.Value = SOperation.ContractCustomerCode.Value
        End If
        Op.Voucher.Value = SOperation.Voucher.Value
        Op.ClientCompanyCode.Value = SOperation.ClientCompanyCode.Value
        Op.ClientCode.Value = SOperation.ClientCode.Value
        Op.NumControlTicket = SOperation.NumControlTicket
        Op.ExternalRef.Value = SOperation.ExternalRef.Value
    End Sub

    ''' <summary>
    ''' Builds an accounting sale operation. It copies identity and ticket data, negates the money
    ''' and quantity fields for cancellations, blanks the parent-sale link, sets the payment link,
    ''' and then reads the invoice and discount flags from the database before deriving the tax
    ''' amount.
    ''' </summary>
    Private Sub InitAccoutingOperationSale(ByRef SOperation As GSale.GSOperation, ByRef Op As GSaleOperation)
        Dim StrSQL As String
        Dim rsSQL As GBasic.GMDBResultSet = Nothing
        Dim NbRows As Integer

        Op.CompanyCode.Value = SOperation.CompanyCode.Value
        Op.InternalRef = SOperation.InternalRef
        Op.CashDeskCode.Value = SOperation.CashDeskCode.Value
        Op.CashDeskModelCode.Value = SOperation.CashDeskModelCode.Value
        Op.UserCode.Value = SOperation.UserCode.Value
        Op.CashState_InternalRef.Value = SOperation.SCashState_InternalRef.Value
        Op.TransactionCode = SOperation.TransactionCode
        Op.OperationDate.Value = SOperation.OperationDate.Value
        Op.OperationType = SOperation.OperationType
        Op.NumFirstTicket = SOperation.NumFirstTicket
        ' Both validity bounds are normalized with StartOfDay before storing.
        Op.StartValidityDate.Value = SOperation.StartValidityDate.StartOfDay()
        Op.EndValidityDate.Value = SOperation.EndValidityDate.StartOfDay()
        Op.RealNumberOfPrinted = SOperation.RealNumberOfPrinted
        Op.RealNumberOfDuplicate = SOperation.RealNumberOfDuplicate
        Op.NumberOfUnit = SOperation.NumberOfUnit

        Op.IsAlreadyStored.Value = SOperation.IsAlreadyStored.Value
        Op.Deposit.Value = SOperation.Deposit.Value
        Op.ExternalRef.Value = SOperation.ExternalRef.Value

        ' Cancellations are stored as negative movements. For example, cancelling 2 tickets worth
        ' 30 with a difference of 0 gives Amount -30, Difference 0, CurrencyAmount negated, and
        ' TicketQuantity -2.
        If Op.OperationType = GSale.GDeclaration.EOperation.CancelTicket Or Op.OperationType = GSale.GDeclaration.EOperation.CancelTicketCash Then
            Op.Amount.Value = -SOperation.Amount.Value
            Op.Difference.Value = -SOperation.Difference.Value
            Op.CurrencyAmount.Value = -SOperation.CurrencyAmount.Value
            Op.TicketQuantity = -SOperation.Quantity
        Else
            Op.Amount.Value = SOperation.Amount.Value
            Op.Difference.Value = SOperation.Difference.Value
            Op.CurrencyAmount.Value = SOperation.CurrencyAmount.Value
            Op.TicketQuantity = SOperation.Quantity
        End If
        Op.RateTax.Value = SOperation.TaxRate.Value
        Op.DiscountRate.Value = SOperation.DiscountRate.Value

        Op.TicketCompanyCode.Value = SOperation.TicketCompanyCode.Value
        Op.TicketCode.Value = SOperation.TicketCode.Value
        Op.TicketMinUnit = SOperation.TicketMinUnit
        Op.TicketUsage = SOperation.Usage
        Op.TicketPrice.Value = SOperation.TicketPrice.Value

        Op.MainCurrencyCode.Value = SOperation.MainCurrencyCode.Value
        Op.CurrencyCode.Value = SOperation.CurrencyCode.Value
        Op.CurrencyTicketPrice.Value = SOperation.CurrencyTicketPrice.Value
        Op.NumControlTicket = SOperation.NumControlTicket
        ' The price group's company is taken from the ticket's company, not from the operation's
        ' company.
        Op.PriceGroupCompanyCode.Value = SOperation.TicketCompanyCode.Value
        Op.PriceGroupCode.Value = SOperation.PriceGroupCode.Value

        ' The contract customer company is the operation's own company. Both fields are explicitly
        ' blanked when there is no code, so a reused Op does not keep an earlier customer.
        If SOperation.ContractCustomerCode.Value <> "" Then
            Op.ContractCustomerCompanyCode.Value = SOperation.CompanyCode.Value
            Op.ContractCustomerCode.Value = SOperation.ContractCustomerCode.Value
        Else
            Op.ContractCustomerCompanyCode.Value = ""
            Op.ContractCustomerCode.Value = ""
        End If

        Op.Voucher.Value = SOperation.Voucher.Value

        'Mantis 71 (Tarjeta cliente)
        If SOperation.ClientCode.Value <> "" Then
            Op.ClientCompanyCode.Value = SOperation.ClientCompanyCode.Value
            Op.ClientCode.Value = SOperation.ClientCode.Value
        Else
            Op.ClientCompanyCode.Value = ""
            Op.ClientCode.Value = ""
        End If

        If SOperation.OrderCode.Value <> "" Then
            Op.OrderCompanyCode.Value = SOperation.OrderCompanyCode.Value
            Op.OrderCode.Value = SOperation.OrderCode.Value
        Else
            Op.OrderCompanyCode.Value = ""
            Op.OrderCode.Value = ""
        End If


        ' The parent-sale link is always cleared here; InitAccoutingLinkSaleOperation sets it
        ' afterwards when needed.
        Op.MSaleOperation_CashStateRef.Value = ""
        Op.MSaleOperation_CompanyCode.Value = ""
        Op.MSaleOperation_InternalRef = 0
        ' A non-zero PaymentInternalRef links this sale to a payment in the same company and cash
        ' state. Zero clears all three link fields.
        If SOperation.PaymentInternalRef <> 0 Then
            Op.PaymentOperation_CompanyCode.Value = SOperation.CompanyCode.Value
            Op.PaymentOperation_CashStateRef.Value = SOperation.SCashState_InternalRef.Value
            Op.PaymentOperation_InternalRef = SOperation.PaymentInternalRef
        Else
            Op.PaymentOperation_CompanyCode.Value = ""
            Op.PaymentOperation_CashStateRef.Value = ""
            Op.PaymentOperation_InternalRef = 0
        End If

        'Op.BInvoice
        If Trim(Op.ContractCustomerCode.Value) <> "" Then
            StrSQL = " SELECT SaleOperation_InternalRef FROM SaleOperationInvoice "
            StrSQL = StrSQL & " WHERE SaleOperation_CompanyCode" & Op.CompanyCode.VBtoSQLEgal()
            StrSQL = StrSQL & " AND SaleOperation_CashStateRef" & Op.CashState_InternalRef.VBtoSQLEgal()
            StrSQL = StrSQL & " AND SaleOperation_InternalRef=" & Op.InternalRef
            NbRows = 0
            MDB.ExecuteQueryWithResult(StrSQL, rsSQL, NbRows)
            ' The flag is True only when exactly one row matches. Zero rows, or more than one,
            ' give False.
            If NbRows = 1 Then
                Op.BInvoice.Value = True
            Else
                Op.BInvoice.Value = False
            End If
            ' The result set is closed when the query returned one, before rsSQL is reused by the
            ' discount lookup.
            If Not rsSQL Is Nothing Then
                rsSQL.Close()
            End If
            rsSQL = Nothing
        Else
            Op.BInvoice.Value = False
        End If

        'Op.BDiscount
        If Trim(Op.ContractCustomerCode.Value) <> "" Then
            StrSQL = " SELECT SaleOperation_InternalRef FROM SaleOperationDiscountInvoice "
            StrSQL = StrSQL & " WHERE SaleOperation_CompanyCode" & Op.CompanyCode.VBtoSQLEgal()
            StrSQL = StrSQL & " AND SaleOperation_CashStateRef" & Op.CashState_InternalRef.VBtoSQLEgal()
            StrSQL = StrSQL & " AND SaleOperation_InternalRef=" & Op.InternalRef
            NbRows = 0
            MDB.ExecuteQueryWithResult(StrSQL, rsSQL, NbRows)
            If NbRows = 1 Then
                Op.BDiscount.Value = True
            Else
                Op.BDiscount.Value = False
            End If
            If Not rsSQL Is Nothing Then
                rsSQL.Close()
            End If
        Else
            Op.BDiscount.Value = False
        End If
        ' TaxAmount first holds the net of (Amount + Difference) and is then overwritten with the
        ' gross minus that net, passed through the main currency's formatter. For example, Amount
        ' 110, Difference 0 and RateTax 10 give a net of 100 and a stored TaxAmount of 10. For
        ' cancellations the negated amounts give a negative tax.
        Op.TaxAmount.Value = (Op.Amount.Value + Op.Difference.Value) / (1 + (Op.RateTax.Value / 100))
        Op.TaxAmount.Value = GDataGDGlobal_definst.GD.MainCurrency.FormatCurrWithPointDouble((Op.Amount.Value + Op.Difference.Value) - Op.TaxAmount.Value)

    End Sub

    ''' <summary>
    ''' Copies a payment operation. There is no sign flip, no parent link and no database lookup.
    ''' The contract customer and client fields are blanked when their codes are empty.
    ''' </summary>
    Private Sub InitAccoutingOperationPayment(ByRef SOperation As GSale.GSOperation, ByRef Op As GPaymentOperation)
        Op.CompanyCode.Value = SOperation.CompanyCode.Value
        Op.CashState_InternalRef.Value = SOperation.SCashState_InternalRef.Value
        Op.InternalRef = SOperation.InternalRef
        Op.TransactionCode = SOperation.TransactionCode
        Op.OperationDate.Value = SOperation.OperationDate.Value
        Op.OperationType = SOperation.OperationType
        Op.Amount.Value = SOperation.Amount.Value
        Op.Difference.Value = SOperation.Difference.Value
        Op.MainCurrencyCode.Value = SOperation.MainCurrencyCode.Value
        Op.CurrencyCode.Value = SOperation.CurrencyCode.Value
        Op.PaymentTypeCode.Value = SOperation.PaymentTypeCode.Value
        Op.CurrencyAmount.Value = SOperation.CurrencyAmount.Value

        If SOperation.ContractCustomerCode.Value <> "" Then
            Op.ContractCustomerCompanyCode.Value = SOperation.CompanyCode.Value
            Op.ContractCustomerCode.Value = SOperation.ContractCustomerCode.Value
        Else
            Op.ContractCustomerCompanyCode.Value = ""
            Op.ContractCustomerCode.Value = ""
        End If

        Op.Voucher.Value = SOperation.Voucher.Value

        If SOperation.ClientCode.Value <> "" Then
            Op.ClientCompanyCode.Value = SOperation.ClientCompanyCode.Value
            Op.ClientCode.Value = SOperation.ClientCode.Value
        Else
            Op.ClientCompanyCode.Value = ""
            Op.ClientCode.Value = ""
        End If

        Op.ExternalRef.Value = SOperation.ExternalRef.Value

    End Sub

    ''' <summary>
    ''' Builds an accounting order operation in the same way as the sale initializer: copy, negate
    ''' on cancellation, blank the parent-order link, set the payment link, then look up the invoice
    ''' flag.
    ''' </summary>
    Private Sub InitAccoutingOperationOrder(ByRef SOperation As GSale.GSOperation, ByRef Op As GOrderOperation)
        Dim StrSQL As String
        Dim rsSQL As GBasic.GMDBResultSet = Nothing
        Dim NbRows As Integer

        Op.CompanyCode.Value = SOperation.CompanyCode.Value
        Op.InternalRef = SOperation.InternalRef
        Op.CashDeskCode.Value = SOperation.CashDeskCode.Value
        Op.CashDeskModelCode.Value = SOperation.CashDeskModelCode.Value
        Op.UserCode.Value = SOperation.UserCode.Value
        Op.CashState_InternalRef.Value = SOperation.SCashState_InternalRef.Value
        Op.TransactionCode = SOperation.TransactionCode
        Op.OperationDate.Value = SOperation.OperationDate.Value
        Op.OperationType = SOperation.OperationType
        Op.StartValidityDate.Value = SOperation.StartValidityDate.StartOfDay()
        Op.EndValidityDate.Value = SOperation.EndValidityDate.StartOfDay()
        Op.RateTax.Value = SOperation.TaxRate.Value
        Op.DiscountRate.Value = SOperation.DiscountRate.Value

        Op.TicketCompanyCode.Value = SOperation.TicketCompanyCode.Value
        Op.TicketCode.Value = SOperation.TicketCode.Value
        Op.TicketMinUnit = SOperation.TicketMinUnit
        Op.TicketUsage = SOperation.Usage
        Op.TicketPrice.Value = SOperation.TicketPrice.Value
        Op.MainCurrencyCode.Value = SOperation.MainCurrencyCode.Value
        Op.CurrencyCode.Value = SOperation.CurrencyCode.Value
        Op.CurrencyTicketPrice.Value = SOperation.CurrencyTicketPrice.Value
        Op.NumControlTicket = SOperation.NumControlTicket
        Op.NumFirstTicket = SOperation.NumFirstTicket
        Op.PriceGroupCompanyCode.Value = SOperation.TicketCompanyCode.Value
        Op.PriceGroupCode.Value = SOperation.PriceGroupCode.Value
        Op.ExternalRef.Value = SOperation.ExternalRef.Value

        ' Group-ticket cancellations are negated just as ticket cancellations are. For example,
        ' Quantity 4 with Amount 80 becomes TicketQuantity -4 and Amount -80.
        If Op.OperationType = GSale.GDeclaration.EOperation.CancelGrTk Or Op.OperationType = GSale.GDeclaration.EOperation.CancelGrTkCash Then
            Op.Amount.Value = -SOperation.Amount.Value
            Op.Difference.Value = -SOperation.Difference.Value
            Op.CurrencyAmount.Value = -SOperation.CurrencyAmount.Value
            Op.TicketQuantity = -SOperation.Quantity
        Else
            Op.Amount.Value = SOperation.Amount.Value
            Op.Difference.Value = SOperation.Difference.Value
            Op.CurrencyAmount.Value = SOperation.CurrencyAmount.Value
            Op.TicketQuantity = SOperation.Quantity
        End If

        If SOperation.ContractCustomerCode.Value <> "" Then
            Op.ContractCustomerCompanyCode.Value = SOperation.CompanyCode.Value
            Op.ContractCustomerCode.Value = SOperation.ContractCustomerCode.Value
        Else
            Op.ContractCustomerCompanyCode.Value = ""
            Op.ContractCustomerCode.Value = ""
        End If

        Op.Voucher.Value = SOperation.Voucher.Value

        If SOperation.ClientCode.Value <> "" Then
            Op.ClientCompanyCode.Value = SOperation.ClientCompanyCode.Value
            Op.ClientCode.Value = SOperation.ClientCode.Value
        Else
            Op.ClientCompanyCode.Value = ""
            Op.ClientCode.Value = ""
        End If

        If SOperation.OrderCode.Value <> "" Then
            Op.OrderCompanyCode.Value = SOperation.OrderCompanyCode.Value
            Op.OrderCode.Value = SOperation.OrderCode.Value
        Else
            Op.OrderCompanyCode.Value = ""
            Op.OrderCode.Value = ""
        End If
        ' The parent-order link is always cleared here and is set afterwards by
        ' InitAccoutingLinkOrderOperation.
        Op.MOrderOperation_CashStateRef.Value = ""
        Op.MOrderOperation_CompanyCode.Value = ""
        Op.MOrderOperation_InternalRef = 0
        If SOperation.PaymentInternalRef <> 0 Then
            Op.PaymentOperation_CompanyCode.Value = SOperation.CompanyCode.Value
            Op.PaymentOperation_CashStateRef.Value = SOperation.SCashState_InternalRef.Value
            Op.PaymentOperation_InternalRef = SOperation.PaymentInternalRef
        Else
            Op.PaymentOperation_CompanyCode.Value = ""
            Op.PaymentOperation_CashStateRef.Value = ""
            Op.PaymentOperation_InternalRef = 0
        End If

        'Op.BInvoice
        StrSQL = " SELECT OrderOperation_InternalRef FROM OrderOperationInvoice "
        StrSQL = StrSQL & " WHERE OrderOperation_CompanyCode" & Op.CompanyCode.VBtoSQLEgal()
        StrSQL = StrSQL & " AND OrderOperation_CashStateRef" & Op.CashState_InternalRef.VBtoSQLEgal()
        StrSQL = StrSQL & " AND OrderOperation_InternalRef=" & Op.InternalRef
        NbRows = 0
        MDB.ExecuteQueryWithResult(StrSQL, rsSQL, NbRows)
        ' Exactly one matching row sets BInvoice to True; any other count sets it to False.
        If NbRows = 1 Then
            Op.BInvoice.Value = True
        Else
            Op.BInvoice.Value = False
        End If
        If Not rsSQL Is Nothing Then
            rsSQL.Close()
        End If

    End Sub

    ''' <summary>
    ''' Points a sale operation at its main sale, which shares this operation's company and cash
    ''' state and is identified by MainInternalRef. Call it after InitAccoutingOperationSale, which
    ''' blanks these fields.
    ''' </summary>
    Private Sub InitAccoutingLinkSaleOperation(ByRef SOperation As GSale.GSOperation, ByRef Op As GSaleOperation)
        Op.MSaleOperation_CashStateRef.Value = SOperation.SCashState_InternalRef.Value
        Op.MSaleOperation_CompanyCode.Value = SOperation.CompanyCode.Value
        Op.MSaleOperation_InternalRef = SOperation.MainInternalRef
    End Sub


    ''' <summary>
    ''' Removes the parent-sale link and turns the Cash variants into their plain counterparts, so
    ''' an unlinked operation no longer carries a cash type. Other operation types keep their type.
    ''' </summary>
    Private Sub ResetAccoutingLinkSaleOperation(ByRef Op As GSaleOperation)
        Op.MSaleOperation_CashStateRef.Value = ""
        Op.MSaleOperation_CompanyCode.Value = ""
        Op.MSaleOperation_InternalRef = 0
        Select Case Op.OperationType
            Case GSale.GDeclaration.EOperation.ReportTicketCash
                Op.OperationType = GSale.GDeclaration.EOperation.ReportTicket
            Case GSale.GDeclaration.EOperation.CancelTicketCash
                Op.OperationType = GSale.GDeclaration.EOperation.CancelTicket
        End Select
    End Sub

    ''' <summary>
    ''' This is the order counterpart of InitAccoutingLinkSaleOperation. Use it after
    ''' InitAccoutingOperationOrder, which clears these fields.
    ''' </summary>
    Private Sub InitAccoutingLinkOrderOperation(ByRef SOperation As GSale.GSOperation, ByRef Op As GOrderOperation)
        Op.MOrderOperation_CashStateRef.Value = SOperation.SCashState_InternalRef.Value
        Op.MOrderOperation_CompanyCode.Value = SOperation.CompanyCode.Value
        Op.MOrderOperation_InternalRef = SOperation.MainInternalRef
    End Sub

    ''' <summary>
    ''' Late-bound dispatch for client-account operations: ticket sales and cancellations go to the
    ''' sale initializer, and ticket payments go to the payment initializer. Every other type,
    ''' including transactions and orders, leaves Op unchanged. The optional Client is passed
    ''' through to fill in the customer identity.
    ''' </summary>
    Private Sub InitClientSaleOrPaymentOperation(ByRef SOperation As GSale.GSOperation, ByRef Op As Object, Optional ByRef Client As GGCLient.GClient = Nothing)
        Select Case SOperation.OperationType
            Case GSale.GDeclaration.EOperation.ReportTicket, GSale.GDeclaration.EOperation.ReportTicketCash, GSale.GDeclaration.EOperation.CancelTicket,
                GSale.GDeclaration.EOperation.CancelTicketCash
                InitClientSaleOperation(SOperation, Op, Client)

            Case GSale.GDeclaration.EOperation.PayTicket, GSale.GDeclaration.EOperation.PayTicketCash
                InitClientPaymentOperation(SOperation, Op, Client)

        End Select
    End Sub
    ''' <summary>
    ''' Builds a client-account sale operation. Compared with the accounting sale, it has no
    ''' Difference, no invoice lookups and no payment link. It also adds the accounting date, the
    ''' ticket label, an override of the customer identity from Client, and an immediate parent link
    ''' for Cash variants.
    ''' </summary>
    Private Sub InitClientSaleOperation(ByRef SOperation As GSale.GSOperation, ByRef Op As GGCLient.GClientSaleOperation, Optional ByRef Client As GGCLient.GClient = Nothing)
        Op.CompanyCode.Value = SOperation.CompanyCode.Value
        Op.InternalRef = SOperation.InternalRef
        Op.CashState_InternalRef.Value = SOperation.SCashState_InternalRef.Value
        Op.OperationDate.Value = SOperation.OperationDate.Value
        Op.OperationType = SOperation.OperationType
        Op.TransactionCode = SOperation.TransactionCode

        Op.NumFirstTicket = SOperation.NumFirstTicket

        Op.StartValidityDate.Value = SOperation.StartValidityDate.StartOfDay()
        Op.EndValidityDate.Value = SOperation.EndValidityDate.StartOfDay()

        ' The accounting date comes from the cash state currently held by the global sale object,
        ' not from SOperation.
        Op.AccountingDate.Value = GSaleGSLGlobal_definst.GSL.SCashState.AccountingDate.Value

        ' When the client identifier mode is ICCard, a multi-ticket line is recorded as a single
        ' ticket at the unit price. For example, Quantity 3 at TicketPrice 20 gives TicketQuantity
        ' 1 and Amount 20, while a quantity of 1 or less is copied as is. In this branch the
        ' cancellation check below is not applied.
        If GGCLientGGCGlobal_definst.GGC.CConfig.IdClient = GGCLient.GDeclaration.EIDClient.ICCard Then
            If SOperation.Quantity > 1 Then
                Op.TicketQuantity = 1
                Op.Amount.Value = Op.TicketQuantity * SOperation.TicketPrice.Value
            Else
                Op.TicketQuantity = SOperation.Quantity
                Op.Amount.Value = SOperation.Amount.Value
            End If
        Else
            ' Outside ICCard mode, cancellations negate Amount and TicketQuantity as in the
            ' accounting sale.
            If Op.OperationType = GSale.GDeclaration.EOperation.CancelTicket Or Op.OperationType = GSale.GDeclaration.EOperation.CancelTicketCash Then
                Op.Amount.Value = -SOperation.Amount.Value
                Op.TicketQuantity = -SOperation.Quantity
            Else
                Op.Amount.Value = SOperation.Amount.Value
                Op.TicketQuantity = SOperation.Quantity
            End If
        End If
        Op.RateTax.Value = SOperation.TaxRate.Value
        Op.TicketCompanyCode.Value = SOperation.TicketCompanyCode.Value
        Op.TicketCode.Value = SOperation.TicketCode.Value
        Op.TicketMinUnit = SOperation.TicketMinUnit
        Op.TicketUsage = SOperation.Usage
        Op.TicketLabel.Value = SOperation.TicketLabel.Value
        Op.TicketPrice.Value = SOperation.TicketPrice.Value
        Op.MainCurrencyCode.Value = SOperation.MainCurrencyCode.Value
        Op.NumControlTicket = SOperation.NumControlTicket
        Op.PriceGroupCompanyCode.Value = SOperation.TicketCompanyCode.Value
        Op.PriceGroupCode.Value = SOperation.PriceGroupCode.Value
        ' Here the contract customer's company is taken from the ticket's company, unlike the
        ' accounting initializers, which use the operation's company.
        If SOperation.ContractCustomerCode.Value <> "" Then
            Op.ContractCustomerCompanyCode.Value = SOperation.TicketCompanyCode.Value
            Op.ContractCustomerCode.Value = SOperation.ContractCustomerCode.Value
        Else
            Op.ContractCustomerCompanyCode.Value = ""
            Op.ContractCustomerCode.Value = ""
        End If
        Op.Voucher.Value = SOperation.Voucher.Value

        If SOperation.ClientCode.Value <> "" Then
            Op.ClientCompanyCode.Value = SOperation.ClientCompanyCode.Value
            Op.ClientCode.Value = SOperation.ClientCode.Value
        Else
            Op.ClientCompanyCode.Value = ""
            Op.ClientCode.Value = ""
        End If

        ' A supplied Client replaces both the contract customer and the client identity copied
        ' just above, whatever SOperation held.
        If Client Is Nothing = False Then
            Op.ContractCustomerCompanyCode.Value = Client.ContractCustomer_CompanyCode.Value
            Op.ContractCustomerCode.Value = Client.ContractCustomer_Code.Value
            Op.ClientCompanyCode.Value = Client.CompanyCode.Value
            Op.ClientCode.Value = Client.Code.Value
        End If

        ' The link is blanked first so that only Cash variants end up linked, as done below.
        Op.MSaleOperation_CashStateRef.Value = ""
        Op.MSaleOperation_CompanyCode.Value = ""
        Op.MSaleOperation_InternalRef = 0

        ' Tax is derived from Amount alone, with no Difference term. For example, Amount 55 at
        ' RateTax 10 gives a net of 50 and a stored TaxAmount of 5.
        Op.TaxAmount.Value = Op.Amount.Value / (1 + (Op.RateTax.Value / 100))
        Op.TaxAmount.Value = GDataGDGlobal_definst.GD.MainCurrency.FormatCurrWithPointDouble(Op.Amount.Value - Op.TaxAmount.Value)

        ' For Cash variants the parent-sale link is filled straight away from MainInternalRef, in
        ' the same company and cash state.
        If SOperation.OperationType = GSale.GDeclaration.EOperation.ReportTicketCash Or SOperation.OperationType = GSale.GDeclaration.EOperation.CancelTicketCash Then
            Op.MSaleOperation_CashStateRef.Value = SOperation.SCashState_InternalRef.Value
            Op.MSaleOperation_CompanyCode.Value = SOperation.CompanyCode.Value
            Op.MSaleOperation_InternalRef = SOperation.MainInternalRef
        End If

        ' Order fields are copied as is, with no blanking on empty codes, unlike the accounting
        ' initializers.
        Op.OrderCompanyCode.Value = SOperation.OrderCompanyCode.Value
        Op.OrderCode.Value = SOperation.OrderCode.Value

        Op.Deposit.Value = SOperation.Deposit.Value
    End Sub

    ''' <summary>
    ''' Copies a client-account payment. It adds the accounting date from the global cash state,
    ''' does no sign flip and sets no links.
    ''' </summary>
    Private Sub InitClientPaymentOperation(ByRef SOperation As GSale.GSOperation, ByRef Op As GGCLient.GClientPaymentOperation, Optional ByRef Client As GGCLient.GClient = Nothing)
        Op.Companycode.Value = SOperation.CompanyCode.Value
        Op.CashState_InternalRef.Value = SOperation.SCashState_InternalRef.Value
        Op.InternalRef = SOperation.InternalRef
        Op.AccountingDate.Value = GSaleGSLGlobal_definst.GSL.SCashState.AccountingDate.Value
        Op.TransactionCode = SOperation.TransactionCode
        Op.OperationDate.Value = SOperation.OperationDate.Value
        Op.OperationType = SOperation.OperationType
        Op.PaymentTypeCode.Value = SOperation.PaymentTypeCode.Value
        Op.MainCurrencyCode.Value = SOperation.MainCurrencyCode.Value
        Op.Amount.Value = SOperation.Amount.Value
        Op.Difference.Value = SOperation.Difference.Value
        Op.CurrencyCode.Value = SOperation.CurrencyCode.Value
        Op.CurrencyAmount.Value = SOperation.CurrencyAmount.Value

        If SOperation.ContractCustomerCode.Value <> "" Then
            ' As in the client sale, the contract customer's company comes from the ticket's
            ' company. Both fields are cleared when there is no contract customer code.
            Op.ContractCustomerCompanyCode.Value = SOperation.TicketCompanyCode.Value
            Op.ContractCustomerCode.Value = SOperation.ContractCustomerCode.Value
        Else
            Op.ContractCustomerCompanyCode.Value = ""
            Op.ContractCustomerCode.Value = ""
        End If

        Op.Voucher.Value = SOperation.Voucher.Value


        If SOperation.ClientCode.Value <> "" Then
            Op.ClientCompanyCode.Value = SOperation.ClientCompanyCode.Value
            Op.ClientCode.Value = SOperation.ClientCode.Value
        Else
            Op.ClientCompanyCode.Value = ""
            Op.ClientCode.Value = ""
        End If

    End Sub

End Class
