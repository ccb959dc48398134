' Holds the fields of one sale operation in memory and passes itself to the MAccount module to
' store, update, delete and link related records. Most fields are GBasic wrapper objects. The
' constructor creates each wrapper, then the initializer sets codes to empty strings, amounts to
' null, dates to null and counters to 0. AddNew and Update first run Mandatory, which reports only
' the first missing company code, cash state reference or operation date through GAI.Error and
' then blocks the MAccount call. Delete and the link methods call MAccount without any checks of
' their own. Option Strict Off lets the initializer assign the integer literal 0 to the enum-typed
' operation type.
Option Strict Off
Option Explicit On

Imports GBasic
Public Class GSaleOperation

    ''' <summary>
    ''' Error codes passed to GAI.Error.Init under the EGDDGSaleOperation domain. Their numeric
    ''' values follow declaration order from 0, so reordering or inserting members changes the codes
    ''' reported.
    ''' </summary>
    Private Enum ErrorLabel
        EMandatoryCompanyCode
        EMandatoryCashStateInternalRef
        EMandatoryOperationDate
        EMandatoryOperationType
    End Enum

    ''' <summary>
    ''' Each wrapper-typed field must be created in New before the initializer or any caller touches
    ''' its Value. The plain Double, Integer and Short fields start at the language default of 0.
    ''' </summary>
    Private mvarCompanyCode As GBasic.GBString
    Private mvarCashState_InternalRef As GBasic.GBString
    ''' <summary>
    ''' This is a Double, unlike the GBString cash state reference beside it in the key fields that
    ''' Mandatory checks.
    ''' </summary>
    Private mvarInternalRef As Double
    Private mvarCashDeskCode As GBasic.GBString
    Private mvarCashDeskModelCode As GBasic.GBString
    Private mvarUserCode As GBasic.GBString
    Private mvarTransactionCode As Integer
    Private mvarOperationDate As GBasic.GBDate
    ''' <summary>
    ''' Set to 0 by the initializer and never checked by Mandatory, so an operation can be stored
    ''' with that value.
    ''' </summary>
    Private mvarOperationType As GSale.GDeclaration.EOperation
    Private mvarNumFirstTicket As Integer
    Private mvarStartValidityDate As GBasic.GBDate
    Private mvarEndValidityDate As GBasic.GBDate
    Private mvarAmount As GBasic.GBDouble
    Private mvarDifference As GBasic.GBDouble
    Private mvarRateTax As GBasic.GBDouble
    Private mvarDiscountRate As GBasic.GBDouble
    Private mvarTicketCompanyCode As GBasic.GBString
    Private mvarTicketCode As GBasic.GBString
    Private mvarTicketMinUnit As Short
    Private mvarTicketUsage As Short
    Private mvarTicketQuantity As Short
    Private mvarMainCurrencyCode As GBasic.GBString
    Private mvarTicketPrice As GBasic.GBDouble
    Private mvarCurrencyCode As GBasic.GBString
    Private mvarCurrencyTicketPrice As GBasic.GBDouble
    Private mvarCurrencyAmount As GBasic.GBDouble
    ''' <summary>
    ''' Not reset by the initializer, so it stays at the Integer default of 0 until it is set.
    ''' </summary>
    Private mvarNumControlTicket As Integer
    ''' <summary>
    ''' The initializer sets this and the duplicate count below to -2, while the other counters
    ''' start at 0.
    ''' </summary>
    Private mvarRealNumberOfPrinted As Short
    Private mvarRealNumberOfDuplicate As Short
    Private mvarPriceGroupCompanyCode As GBasic.GBString
    Private mvarPriceGroupCode As GBasic.GBString
    Private mvarContractCustomerCompanyCode As GBasic.GBString
    Private mvarContractCustomerCode As GBasic.GBString
    ''' <summary>
    ''' Created in New but not reset by the initializer, so its Value is whatever the GBString
    ''' constructor gives.
    ''' </summary>
    Private mvarVoucher As GBasic.GBString
    Private mvarClientCompanyCode As GBasic.GBString
    Private mvarClientCode As GBasic.GBString
    Private mvarOrderCompanyCode As GBasic.GBString
    Private mvarOrderCode As GBasic.GBString
    ''' <summary>
    ''' This triple and the payment triple below have the same shape as this operation's own
    ''' CompanyCode, CashState_InternalRef and InternalRef: two GBString fields and a Double.
    ''' </summary>
    Private mvarMSaleOperation_CompanyCode As GBasic.GBString
    Private mvarMSaleOperation_CashStateRef As GBasic.GBString
    Private mvarMSaleOperation_InternalRef As Double
    Private mvarPaymentOperation_CompanyCode As GBasic.GBString
    Private mvarPaymentOperation_CashStateRef As GBasic.GBString
    Private mvarPaymentOperation_InternalRef As Double
    Private mvarBInvoice As GBasic.GBBoolean
    Private mvarBDiscount As GBasic.GBBoolean
    Private mvarTaxAmount As GBasic.GBDouble
    ''' <summary>
    ''' Not reset by the initializer, so it starts at the Short default of 0.
    ''' </summary>
    Private mvarNumberOfUnit As Short

    ''' <summary>
    ''' The getter returns the field object itself. The setter stores the passed object in place of
    ''' the one created in New, and most setters in this class work the same way.
    ''' </summary>
    Public Property CompanyCode() As GBasic.GBString
        Get
            CompanyCode = mvarCompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCompanyCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Mandatory requires this value. If its Value is empty, AddNew and Update fail before MAccount
    ''' is called.
    ''' </summary>
    Public Property CashState_InternalRef() As GBasic.GBString
        Get
            CashState_InternalRef = mvarCashState_InternalRef
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCashState_InternalRef = Value
        End Set
    End Property

    Public Property InternalRef() As Double
        Get
            InternalRef = mvarInternalRef
        End Get
        Set(ByVal Value As Double)
            mvarInternalRef = Value
        End Set
    End Property

    Public Property CashDeskCode() As GBasic.GBString
        Get
            CashDeskCode = mvarCashDeskCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCashDeskCode = Value
        End Set
    End Property

    Public Property CashDeskModelCode() As GBasic.GBString
        Get
            CashDeskModelCode = mvarCashDeskModelCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCashDeskModelCode = Value
        End Set
    End Property

    Public Property UserCode() As GBasic.GBString
        Get
            UserCode = mvarUserCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarUserCode = Value
        End Set
    End Property

    Public Property TransactionCode() As Integer
        Get
            TransactionCode = mvarTransactionCode
        End Get
        Set(ByVal Value As Integer)
            mvarTransactionCode = Value
        End Set
    End Property

    ''' <summary>
    ''' Mandatory requires this value. It is null after construction, so AddNew and Update fail
    ''' until a date is set.
    ''' </summary>
    Public Property OperationDate() As GBasic.GBDate
        Get
            OperationDate = mvarOperationDate
        End Get
        Set(ByVal Value As GBasic.GBDate)
            mvarOperationDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Mandatory does not check this, so 0 from the initializer passes validation.
    ''' </summary>
    Public Property OperationType() As GSale.GDeclaration.EOperation
        Get
            OperationType = mvarOperationType
        End Get
        Set(ByVal Value As GSale.GDeclaration.EOperation)
            mvarOperationType = Value
        End Set
    End Property

    Public Property NumFirstTicket() As Integer
        Get
            NumFirstTicket = mvarNumFirstTicket
        End Get
        Set(ByVal Value As Integer)
            mvarNumFirstTicket = Value
        End Set
    End Property

    Public Property StartValidityDate() As GBasic.GBDate
        Get
            StartValidityDate = mvarStartValidityDate
        End Get
        Set(ByVal Value As GBasic.GBDate)
            mvarStartValidityDate = Value
        End Set
    End Property

    Public Property EndValidityDate() As GBasic.GBDate
        Get
            EndValidityDate = mvarEndValidityDate
        End Get
        Set(ByVal Value As GBasic.GBDate)
            mvarEndValidityDate = Value
        End Set
    End Property

    ''' <summary>
    ''' Starts null through SetNull rather than 0. The same applies to the difference, rates,
    ''' prices, currency amounts and tax amount.
    ''' </summary>
    Public Property Amount() As GBasic.GBDouble
        Get
            Amount = mvarAmount
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            mvarAmount = Value
        End Set
    End Property

    Public Property Difference() As GBasic.GBDouble
        Get
            Difference = mvarDifference
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            mvarDifference = Value
        End Set
    End Property

    Public Property RateTax() As GBasic.GBDouble
        Get
            RateTax = mvarRateTax
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            mvarRateTax = Value
        End Set
    End Property

    Public Property DiscountRate() As GBasic.GBDouble
        Get
            DiscountRate = mvarDiscountRate
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            mvarDiscountRate = Value
        End Set
    End Property

    Public Property TicketCompanyCode() As GBasic.GBString
        Get
            TicketCompanyCode = mvarTicketCompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarTicketCompanyCode = Value
        End Set
    End Property

    Public Property TicketCode() As GBasic.GBString
        Get
            TicketCode = mvarTicketCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarTicketCode = Value
        End Set
    End Property

    Public Property TicketMinUnit() As Short
        Get
            TicketMinUnit = mvarTicketMinUnit
        End Get
        Set(ByVal Value As Short)
            mvarTicketMinUnit = Value
        End Set
    End Property

    Public Property TicketUsage() As Short
        Get
            TicketUsage = mvarTicketUsage
        End Get
        Set(ByVal Value As Short)
            mvarTicketUsage = Value
        End Set
    End Property

    Public Property TicketQuantity() As Short
        Get
            TicketQuantity = mvarTicketQuantity
        End Get
        Set(ByVal Value As Short)
            mvarTicketQuantity = Value
        End Set
    End Property

    Public Property MainCurrencyCode() As GBasic.GBString
        Get
            MainCurrencyCode = mvarMainCurrencyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarMainCurrencyCode = Value
        End Set
    End Property

    Public Property TicketPrice() As GBasic.GBDouble
        Get
            TicketPrice = mvarTicketPrice
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            mvarTicketPrice = Value
        End Set
    End Property

    Public Property CurrencyCode() As GBasic.GBString
        Get
            CurrencyCode = mvarCurrencyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCurrencyCode = Value
        End Set
    End Property

    Public Property CurrencyTicketPrice() As GBasic.GBDouble
        Get
            CurrencyTicketPrice = mvarCurrencyTicketPrice
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            mvarCurrencyTicketPrice = Value
        End Set
    End Property

    Public Property CurrencyAmount() As GBasic.GBDouble
        Get
            CurrencyAmount = mvarCurrencyAmount
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            mvarCurrencyAmount = Value
        End Set
    End Property

    Public Property NumControlTicket() As Integer
        Get
            NumControlTicket = mvarNumControlTicket
        End Get
        Set(ByVal Value As Integer)
            mvarNumControlTicket = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads -2 on a new instance until a count is set.
    ''' </summary>
    Public Property RealNumberOfPrinted() As Short
        Get
            RealNumberOfPrinted = mvarRealNumberOfPrinted
        End Get
        Set(ByVal Value As Short)
            mvarRealNumberOfPrinted = Value
        End Set
    End Property

    Public Property RealNumberOfDuplicate() As Short
        Get
            RealNumberOfDuplicate = mvarRealNumberOfDuplicate
        End Get
        Set(ByVal Value As Short)
            mvarRealNumberOfDuplicate = Value
        End Set
    End Property

    Public Property PriceGroupCompanyCode() As GBasic.GBString
        Get
            PriceGroupCompanyCode = mvarPriceGroupCompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarPriceGroupCompanyCode = Value
        End Set
    End Property
    Public Property PriceGroupCode() As GBasic.GBString
        Get
            PriceGroupCode = mvarPriceGroupCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarPriceGroupCode = Value
        End Set
    End Property


    Public Property ContractCustomerCompanyCode() As GBasic.GBString
        Get
            ContractCustomerCompanyCode = mvarContractCustomerCompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarContractCustomerCompanyCode = Value
        End Set
    End Property


    Public Property ContractCustomerCode() As GBasic.GBString
        Get
            ContractCustomerCode = mvarContractCustomerCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarContractCustomerCode = Value
        End Set
    End Property

    Public Property Voucher() As GBasic.GBString
        Get
            Voucher = mvarVoucher
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarVoucher = Value
        End Set
    End Property

    Public Property ClientCompanyCode() As GBasic.GBString
        Get
            ClientCompanyCode = mvarClientCompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarClientCompanyCode = Value
        End Set
    End Property

    Public Property OrderCompanyCode() As GBasic.GBString
        Get
            OrderCompanyCode = mvarOrderCompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarOrderCompanyCode = Value
        End Set
    End Property

    Public Property ClientCode() As GBasic.GBString
        Get
            ClientCode = mvarClientCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarClientCode = Value
        End Set
    End Property

    Public Property OrderCode() As GBasic.GBString
        Get
            OrderCode = mvarOrderCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarOrderCode = Value
        End Set
    End Property

    Public Property MSaleOperation_CompanyCode() As GBasic.GBString
        Get
            MSaleOperation_CompanyCode = mvarMSaleOperation_CompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarMSaleOperation_CompanyCode = Value
        End Set
    End Property

    Public Property MSaleOperation_CashStateRef() As GBasic.GBString
        Get
            MSaleOperation_CashStateRef = mvarMSaleOperation_CashStateRef
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarMSaleOperation_CashStateRef = Value
        End Set
    End Property

    Public Property MSaleOperation_InternalRef() As Double
        Get
            MSaleOperation_InternalRef = mvarMSaleOperation_InternalRef
        End Get
        Set(ByVal Value As Double)
            mvarMSaleOperation_InternalRef = Value
        End Set
    End Property

    Public Property PaymentOperation_CompanyCode() As GBasic.GBString
        Get
            PaymentOperation_CompanyCode = mvarPaymentOperation_CompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarPaymentOperation_CompanyCode = Value
        End Set
    End Property

    Public Property PaymentOperation_CashStateRef() As GBasic.GBString
        Get
            PaymentOperation_CashStateRef = mvarPaymentOperation_CashStateRef
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarPaymentOperation_CashStateRef = Value
        End Set
    End Property

    Public Property PaymentOperation_InternalRef() As Double
        Get
            PaymentOperation_InternalRef = mvarPaymentOperation_InternalRef
        End Get
        Set(ByVal Value As Double)
            mvarPaymentOperation_InternalRef = Value
        End Set
    End Property

    ''' <summary>
    ''' This flag and BDiscount start False after the initializer runs.
    ''' </summary>
    Public Property BInvoice() As GBasic.GBBoolean
        Get
            BInvoice = mvarBInvoice
        End Get
        Set(ByVal Value As GBasic.GBBoolean)
            mvarBInvoice = Value
        End Set
    End Property

    Public Property BDiscount() As GBasic.GBBoolean
        Get
            BDiscount = mvarBDiscount
        End Get
        Set(ByVal Value As GBasic.GBBoolean)
            mvarBDiscount = Value
        End Set
    End Property

    Public Property TaxAmount() As GBasic.GBDouble
        Get
            TaxAmount = mvarTaxAmount
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            mvarTaxAmount = Value
        End Set
    End Property

    Public Property NumberOfUnit() As Short
        Get
            NumberOfUnit = mvarNumberOfUnit
        End Get
        Set(ByVal Value As Short)
            mvarNumberOfUnit = Value
        End Set
    End Property

    ''' <summary>
    ''' Created in New but not reset by the initializer, so its starting Value comes from the
    ''' GBBoolean constructor.
    ''' </summary>
    Private mvarIsAlreadyStored As GBasic.GBBoolean
    Public Property IsAlreadyStored() As GBasic.GBBoolean
        Get
            IsAlreadyStored = mvarIsAlreadyStored
        End Get
        Set(ByVal Value As GBasic.GBBoolean)
            ' Copies only the argument's Value into the object created in New, so the field keeps
            ' its own object. The plain setters above store the argument itself.
            mvarIsAlreadyStored.Value = Value.Value
        End Set
    End Property

    ''' <summary>
    ''' Starts False through the initializer.
    ''' </summary>
    Private mvarDeposit As GBasic.GBBoolean
    Public Property Deposit() As GBasic.GBBoolean
        Get
            Deposit = mvarDeposit
        End Get
        Set(ByVal Value As GBasic.GBBoolean)
            ' Copies the Value rather than storing the argument, like IsAlreadyStored.
            mvarDeposit.Value = Value.Value
        End Set
    End Property

    ''' <summary>
    ''' Created in New but not reset by the initializer.
    ''' </summary>
    Private mvarExternalRef As GBasic.GBString
    Public Property ExternalRef() As GBasic.GBString
        Get
            Return mvarExternalRef
        End Get
        Set(ByVal value As GBasic.GBString)
            ' Copies the Value into the field's own object, like IsAlreadyStored and Deposit.
            mvarExternalRef.Value = value.Value
        End Set
    End Property

    ''' <summary>
    ''' Passes this operation to MAccount as the first argument. Found values come back through the
    ''' ByRef arguments, and the Boolean returned is MAccount's own result. If the caller omits
    ''' SearchNumOrder, 0 is passed.
    ''' </summary>
    Public Function FindFirstLinkSaleMoreInfo(ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef Info As GBasic.GBString, ByRef Quantity As Short, ByRef NumOrder As Short, Optional ByRef SearchNumOrder As Short = 0) As Boolean
        FindFirstLinkSaleMoreInfo = MAccount.FindFirstLinkSaleMoreInfo(Me, MoreInfoCompanyCode, MoreInfoCode, Info, Quantity, NumOrder, SearchNumOrder)
    End Function

    ''' <summary>
    ''' Returns the same ByRef outputs as FindFirstLinkSaleMoreInfo, but takes no SearchNumOrder
    ''' argument.
    ''' </summary>
    Public Function FindNextLinkSaleMoreInfo(ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef Info As GBasic.GBString, ByRef Quantity As Short, ByRef NumOrder As Short) As Boolean
        FindNextLinkSaleMoreInfo = MAccount.FindNextLinkSaleMoreInfo(Me, MoreInfoCompanyCode, MoreInfoCode, Info, Quantity, NumOrder)
    End Function

    ''' <summary>
    ''' The code and order number are taken ByVal as search keys. The matching InternalRef, Info and
    ''' Quantity come back ByRef.
    ''' </summary>
    Public Function FindLinkSaleMoreInfoByCodeAndNumOrder(ByVal MoreInfoCode As GBasic.GBString, ByVal NumOrder As Short, ByRef InternalRef As Double, ByRef Info As GBasic.GBString, ByRef Quantity As Short) As Boolean
        FindLinkSaleMoreInfoByCodeAndNumOrder = MAccount.FindLinkSaleMoreInfoByCodeAndNumOrder(Me, MoreInfoCode, NumOrder, InternalRef, Info, Quantity)
    End Function

    ''' <summary>
    ''' Result starts True, so the MAccount call always runs, and the value returned is MAccount's
    ''' result.
    ''' </summary>
    Public Function LinkSaleMoreInfo(ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef InternalRef As Double, ByRef Info As GBasic.GBString, ByRef Quantity As Short, ByRef NumOrder As Short, ByRef GCommit As Boolean) As Boolean
        Dim Result As Boolean
        Result = True
        If Result Then
            Result = MAccount.LinkSaleMoreInfo(Me, MoreInfoCompanyCode, MoreInfoCode, InternalRef, Info, Quantity, NumOrder, GCommit)
        End If
        LinkSaleMoreInfo = Result
    End Function

    ''' <summary>
    ''' Result starts True, so the outcome is whatever MAccount.UnLinkSaleMoreInfo returns for this
    ''' operation and the given code pair.
    ''' </summary>
    Public Function UnLinkSaleMoreInfo(ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef GCommit As Boolean) As Boolean
        Dim Result As Boolean
        Result = True
        If Result Then
            Result = MAccount.UnLinkSaleMoreInfo(Me, MoreInfoCompanyCode, MoreInfoCode, GCommit)
        End If
        UnLinkSaleMoreInfo = Result
    End Function

    ''' <summary>
    ''' No condition is checked before MAccount is called. GCommit is passed through unchanged.
    ''' </summary>
    Public Function DeleteAllLinkSaleMoreInfo(ByRef GCommit As Boolean) As Boolean
        Dim Result As Boolean
        Result = True
        If Result Then
            Result = MAccount.DeleteAllLinkSaleMoreInfo(Me, GCommit)
        End If
        DeleteAllLinkSaleMoreInfo = Result
    End Function

    ''' <summary>
    ''' Hands the GSError object and this operation to MAccount and returns its result directly.
    ''' </summary>
    Public Function LinkSError(ByRef SError As GSale.GSError, ByRef GCommit As Boolean) As Boolean
        LinkSError = MAccount.LinkSError(Me, SError, GCommit)
    End Function

    Public Function DeleteAllLinkSErrors(ByRef GCommit As Boolean) As Boolean
        DeleteAllLinkSErrors = MAccount.DeleteAllLinkSErrors(Me, GCommit)
    End Function

    ''' <summary>
    ''' All nine values are forwarded as given, with this operation first. Nothing is checked here.
    ''' </summary>
    Public Function LinkSaleSupport(ByRef SupportCompanyCode As GBasic.GBString, ByRef SupportCode As GBasic.GBString, ByRef PaperCompanyCode As GBasic.GBString, ByRef PaperCode As GBasic.GBString, ByRef NumOrder As Short, ByRef PaperSource As Integer, ByRef Quantity As Short, ByRef RealQuantityUsed As Short, ByRef GCommit As Boolean) As Boolean
        LinkSaleSupport = MAccount.LinkSaleSupport(Me, SupportCompanyCode, SupportCode, PaperCompanyCode, PaperCode, NumOrder, PaperSource, Quantity, RealQuantityUsed, GCommit)
    End Function

    Public Function DeleteAllLinkSaleSupport(ByRef GCommit As Boolean) As Boolean
        DeleteAllLinkSaleSupport = MAccount.DeleteAllLinkSaleSupport(Me, GCommit)
    End Function

    ''' <summary>
    ''' Storage is reached only when Mandatory passes. For example, with CompanyCode empty,
    ''' Mandatory records EMandatoryCompanyCode and returns False. AddNewSaleOperation is then
    ''' skipped and AddNew returns False.
    ''' </summary>
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean
        Dim Result As Boolean
        Result = ValidateAddNew()
        If Result Then
            Result = MAccount.AddNewSaleOperation(Me, GCommit)
        End If
        AddNew = Result
    End Function

    ''' <summary>
    ''' ValidateDelete returns True, so the result is whatever MAccount.DeleteSaleOperation returns.
    ''' Mandatory fields are not checked on this path.
    ''' </summary>
    Public Function Delete(ByRef GCommit As Boolean) As Boolean
        Dim Result As Boolean
        Result = True
        Result = ValidateDelete()
        If Result Then
            Result = MAccount.DeleteSaleOperation(Me, GCommit)
        End If
        Delete = Result
    End Function

    ''' <summary>
    ''' Runs the same Mandatory checks as AddNew before MAccount.UpdateSaleOperation. A missing key
    ''' field or operation date stops the update and returns False.
    ''' </summary>
    Public Function Update(ByRef GCommit As Boolean) As Boolean
        Dim Result As Boolean
        Result = True
        Result = ValidateUpdate()
        If Result Then
            Result = MAccount.UpdateSaleOperation(Me, GCommit)
        End If
        Update = Result
    End Function

    ''' <summary>
    ''' Checks company code, cash state reference and operation date in that order. Each check after
    ''' the first reports only while Result is still True, so one call records at most one error.
    ''' For example, with both the company code and the operation date missing, only
    ''' EMandatoryCompanyCode is reported.
    ''' </summary>
    Private Function Mandatory() As Boolean
        Dim Result As Boolean
        Result = True
        If mvarCompanyCode.Value = "" Then
            GAI.Error.Init(MMessage, EGDDomain.EGDDGSaleOperation, ErrorLabel.EMandatoryCompanyCode, GDeclaration.EErrorLevel.ECritical, "GSaleOperation", "Mandatory", "", "", 0, "")
            Result = False
        End If
        ' And does not short-circuit, so Value is still read when Result is already False, but no
        ' second error is raised.
        If Result And mvarCashState_InternalRef.Value = "" Then
            GAI.Error.Init(MMessage, EGDDomain.EGDDGSaleOperation, ErrorLabel.EMandatoryCashStateInternalRef, GDeclaration.EErrorLevel.ECritical, "GSaleOperation", "Mandatory", "", "", 0, "")
            Result = False
        End If
        ' DateTimeIsNull stays true from construction until an actual date is assigned.
        If Result And mvarOperationDate.DateTimeIsNull Then
            GAI.Error.Init(MMessage, EGDDomain.EGDDGSaleOperation, ErrorLabel.EMandatoryOperationDate, GDeclaration.EErrorLevel.ECritical, "GSaleOperation", "Mandatory", "", "", 0, "")
            Result = False
        End If
        Mandatory = Result
    End Function

    ''' <summary>
    ''' Performs no checks and returns True, so every Delete call goes on to MAccount.
    ''' </summary>
    Private Function ValidateDelete() As Boolean
        Dim Result As Boolean
        Result = True
        ValidateDelete = Result
    End Function

    ''' <summary>
    ''' Shares Mandatory with ValidateAddNew, so any change to Mandatory affects both Update and
    ''' AddNew.
    ''' </summary>
    Private Function ValidateUpdate() As Boolean
        Dim Result As Boolean
        Result = Mandatory()
        ValidateUpdate = Result
    End Function

    ''' <summary>
    ''' Adding a check here instead of in Mandatory would affect AddNew only.
    ''' </summary>
    Private Function ValidateAddNew() As Boolean
        Dim Result As Boolean
        Result = Mandatory()
        ValidateAddNew = Result
    End Function

    ''' <summary>
    ''' Writes through each wrapper's Value or SetNull, so it relies on New having already created
    ''' every object it touches. Voucher, IsAlreadyStored, ExternalRef, NumControlTicket and
    ''' NumberOfUnit are not reset here.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        mvarCashDeskCode.Value = ""
        mvarCashDeskModelCode.Value = ""
        mvarUserCode.Value = ""
        mvarCashState_InternalRef.Value = ""
        ' The money and rate wrappers are set to null rather than 0, so an unset amount can be
        ' told apart from a zero amount.
        mvarAmount.SetNull()
        mvarRateTax.SetNull()
        mvarDiscountRate.SetNull()
        mvarDifference.SetNull()
        mvarCompanyCode.Value = ""
        mvarInternalRef = 0
        mvarTransactionCode = 0
        mvarOperationDate.SetDateTimeNull()
        ' Option Strict Off allows this integer literal to be assigned to the enum field without a
        ' conversion.
        mvarOperationType = 0
        mvarNumFirstTicket = 0
        ' -2 is set here for both printed and duplicate counts. The ticket counters below are set
        ' to 0.
        mvarRealNumberOfPrinted = -2
        mvarRealNumberOfDuplicate = -2
        mvarStartValidityDate.SetDateTimeNull()
        mvarEndValidityDate.SetDateTimeNull()
        mvarTicketCompanyCode.Value = ""
        mvarTicketCode.Value = ""
        mvarTicketMinUnit = 0
        mvarTicketQuantity = 0
        mvarTicketUsage = 0
        mvarTicketPrice.SetNull()
        mvarCurrencyTicketPrice.SetNull()
        mvarCurrencyAmount.SetNull()
        mvarCurrencyCode.Value = ""
        mvarMainCurrencyCode.Value = ""
        mvarPriceGroupCompanyCode.Value = ""
        mvarPriceGroupCode.Value = ""
        mvarContractCustomerCompanyCode.Value = ""
        mvarContractCustomerCode.Value = ""
        mvarClientCompanyCode.Value = ""
        mvarClientCode.Value = ""
        mvarOrderCompanyCode.Value = ""
        mvarOrderCode.Value = ""
        mvarMSaleOperation_CompanyCode.Value = ""
        mvarMSaleOperation_CashStateRef.Value = ""
        mvarMSaleOperation_InternalRef = 0
        mvarPaymentOperation_CompanyCode.Value = ""
        mvarPaymentOperation_CashStateRef.Value = ""
        mvarPaymentOperation_InternalRef = 0
        ' The flags are reset through Value on objects created in New, not replaced with new
        ' objects.
        mvarBInvoice.Value = False
        mvarBDiscount.Value = False
        mvarTaxAmount.SetNull()
        mvarDeposit.Value = False
    End Sub

    ''' <summary>
    ''' Creates every wrapper object first, then calls the initializer. A new wrapper field must be
    ''' created here, before Class_Initialize_Renamed, or the initializer would have no object to
    ''' write to.
    ''' </summary>
    Public Sub New()
        mvarCompanyCode = New GBasic.GBString
        mvarCashState_InternalRef = New GBasic.GBString
        mvarCashDeskCode = New GBasic.GBString
        mvarCashDeskModelCode = New GBasic.GBString
        mvarUserCode = New GBasic.GBString
        mvarOperationDate = New GBasic.GBDate
        mvarStartValidityDate = New GBasic.GBDate
        mvarEndValidityDate = New GBasic.GBDate
        mvarAmount = New GBasic.GBDouble
        mvarDifference = New GBasic.GBDouble
        mvarRateTax = New GBasic.GBDouble
        mvarDiscountRate = New GBasic.GBDouble
        mvarTicketCompanyCode = New GBasic.GBString
        mvarTicketCode = New GBasic.GBString
        mvarMainCurrencyCode = New GBasic.GBString
        mvarTicketPrice = New GBasic.GBDouble
        mvarCurrencyCode = New GBasic.GBString
        mvarCurrencyTicketPrice = New GBasic.GBDouble
        mvarCurrencyAmount = New GBasic.GBDouble
        mvarPriceGroupCompanyCode = New GBasic.GBString
        mvarPriceGroupCode = New GBasic.GBString
        mvarContractCustomerCompanyCode = New GBasic.GBString
        mvarContractCustomerCode = New GBasic.GBString
        mvarVoucher = New GBasic.GBString
        mvarClientCompanyCode = New GBasic.GBString
        mvarClientCode = New GBasic.GBString
        mvarOrderCompanyCode = New GBasic.GBString
        mvarOrderCode = New GBasic.GBString
        mvarMSaleOperation_CompanyCode = New GBasic.GBString
        mvarMSaleOperation_CashStateRef = New GBasic.GBString
        mvarPaymentOperation_CompanyCode = New GBasic.GBString
        mvarPaymentOperation_CashStateRef = New GBasic.GBString
        mvarBInvoice = New GBasic.GBBoolean
        mvarBDiscount = New GBasic.GBBoolean
        mvarTaxAmount = New GBasic.GBDouble
        mvarIsAlreadyStored = New GBasic.GBBoolean
        mvarDeposit = New GBasic.GBBoolean
        mvarExternalRef = New GBasic.GBString
        ' Must come last, because it writes into the objects created above.
        Class_Initialize_Renamed()
    End Sub
End Class
