' Holds one order operation in memory and passes it to GGlobal.MAccount for storage, removal and
' links to extra information records. AddNew and Update first run Mandatory, which requires
' company code, cash-state reference and operation date. Delete checks nothing before forwarding.
' If a check fails, an error is recorded through GGlobal.GAI.Error and MAccount is not called. The
' link and find methods skip local checks and send this object together with their own arguments.
' The constructor resets most fields to empty strings, null wrappers or zero before any of these
' calls.
Option Strict Off
Option Explicit On


Public Class GOrderOperation
    ''' <summary>
    ''' The numeric values are passed as the message label to Error.Init, together with the
    ''' EGDDGOrderOperation domain, so each value identifies which required field was missing.
    ''' </summary>
    Private Enum ErrorLabel
        EMandatoryCompanyCode = 0
        EMandatoryCashStateInternalRef = 1
        EMandatoryOperationDate = 2
        EMandatoryOperationType = 3
    End Enum

    ''' <summary>
    ''' Kept as a string wrapper, although the other internal references are Double. Mandatory
    ''' rejects an empty Value, so add and update need it set.
    ''' </summary>
    Private mvarCashState_InternalRef As New GBasic.GBString

    Private mvarCurrencyCode As New GBasic.GBString
    Private mvarRateTax As New GBasic.GBDouble
    Private mvarDiscountRate As New GBasic.GBDouble
    Private mvarDifference As New GBasic.GBDouble
    Private mvarAmount As New GBasic.GBDouble

    Private mvarCompanyCode As New GBasic.GBString
    ''' <summary>
    ''' This reference is a plain Double rather than a wrapper, so it has no null state: the
    ''' constructor sets it to 0.
    ''' </summary>
    Private mvarInternalRef As Double
    Private mvarCashDeskCode As New GBasic.GBString
    Private mvarCashDeskModelCode As New GBasic.GBString

    Private mvarUserCode As New GBasic.GBString
    Private mvarTransactionCode As Integer
    Private mvarOperationDate As New GBasic.GBDate
    ''' <summary>
    ''' Starts as EOperation.Nothing. Mandatory does not test it, so add and update accept an
    ''' operation that never had its type set.
    ''' </summary>
    Private mvarOperationType As GSale.GDeclaration.EOperation
    Private mvarStartValidityDate As New GBasic.GBDate
    Private mvarEndValidityDate As New GBasic.GBDate
    Private mvarTicketCompanyCode As New GBasic.GBString
    Private mvarTicketCode As New GBasic.GBString
    Private mvarTicketUsage As Short
    Private mvarTicketMinUnit As Short
    Private mvarTicketQuantity As Short
    Private mvarMainCurrencyCode As New GBasic.GBString
    Private mvarTicketPrice As New GBasic.GBDouble
    Private mvarCurrencyAmount As New GBasic.GBDouble
    Private mvarCurrencyTicketPrice As New GBasic.GBDouble
    Private mvarNumControlTicket As Integer
    Private mvarNumFirstTicket As Integer
    Private mvarPriceGroupCompanyCode As New GBasic.GBString
    Private mvarPriceGroupCode As New GBasic.GBString
    Private mvarContractCustomerCompanyCode As New GBasic.GBString
    Private mvarContractCustomerCode As New GBasic.GBString
    Private mvarVoucher As New GBasic.GBString

    Private mvarClientCompanyCode As New GBasic.GBString
    Private mvarClientCode As New GBasic.GBString
    Private mvarOrderCompanyCode As New GBasic.GBString
    Private mvarOrderCode As New GBasic.GBString
    ''' <summary>
    ''' This field, MOrderOperation_CashStateRef and MOrderOperation_InternalRef hold a company,
    ''' cash-state reference and internal reference; the PaymentOperation fields below follow the
    ''' same pattern. The constructor clears both groups to "" and 0.
    ''' </summary>
    Private mvarMOrderOperation_CompanyCode As New GBasic.GBString
    '-----------------------> Installment
    Private mvarMOrderOperation_CashStateRef As New GBasic.GBString
    Private mvarMOrderOperation_InternalRef As Double
    Private mvarPaymentOperation_CompanyCode As New GBasic.GBString
    '------------------------>Installment
    Private mvarPaymentOperation_CashStateRef As New GBasic.GBString
    '------------------------> Packet
    Private mvarPaymentOperation_InternalRef As Double
    ''' <summary>
    ''' Both flags start with Value False from the constructor rather than null.
    ''' </summary>
    Private mvarBInvoice As New GBasic.GBBoolean
    Private mvarBDiscount As New GBasic.GBBoolean

    Private mvarTaxAmount As New GBasic.GBDouble 'local copy

    Private mvarNumberOfUnit As Short

    ''' <summary>
    ''' Each getter in this class returns the field's own wrapper object, so setting .Value on the
    ''' result changes this operation directly. Each setter except ExternalRef stores the caller's
    ''' object itself, so later edits the caller makes to that object also show here.
    ''' </summary>
    Public Property BDiscount() As GBasic.GBBoolean
        Get
            BDiscount = mvarBDiscount
        End Get
        Set(ByVal value As GBasic.GBBoolean)
            mvarBDiscount = value
        End Set
    End Property

    Public Property BInvoice() As GBasic.GBBoolean
        Get
            BInvoice = mvarBInvoice
        End Get
        Set(ByVal value As GBasic.GBBoolean)
            mvarBInvoice = value
        End Set
    End Property

    Public Property MainCurrencyCode() As GBasic.GBString
        Get
            MainCurrencyCode = mvarMainCurrencyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarMainCurrencyCode = value
        End Set
    End Property

    Public Property ClientCode() As GBasic.GBString
        Get
            ClientCode = mvarClientCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarClientCode = value
        End Set
    End Property

    Public Property ClientCompanyCode() As GBasic.GBString
        Get
            ClientCompanyCode = mvarClientCompanyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarClientCompanyCode = value
        End Set
    End Property

    Public Property OrderCompanyCode() As GBasic.GBString
        Get
            OrderCompanyCode = mvarOrderCompanyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarOrderCompanyCode = value
        End Set
    End Property

    Public Property OrderCode() As GBasic.GBString
        Get
            OrderCode = mvarOrderCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarOrderCode = value
        End Set
    End Property


    Public Property Voucher() As GBasic.GBString
        Get
            Voucher = mvarVoucher
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarVoucher = value
        End Set
    End Property

    Public Property ContractCustomerCode() As GBasic.GBString
        Get
            ContractCustomerCode = mvarContractCustomerCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarContractCustomerCode = value
        End Set
    End Property

    Public Property ContractCustomerCompanyCode() As GBasic.GBString
        Get
            ContractCustomerCompanyCode = mvarContractCustomerCompanyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarContractCustomerCompanyCode = value
        End Set
    End Property

    Public Property TicketPrice() As GBasic.GBDouble
        Get
            TicketPrice = mvarTicketPrice
        End Get
        Set(ByVal value As GBasic.GBDouble)
            mvarTicketPrice = value
        End Set
    End Property
    Public Property PaymentOperation_InternalRef() As Double
        Get
            PaymentOperation_InternalRef = mvarPaymentOperation_InternalRef
        End Get
        Set(ByVal value As Double)
            mvarPaymentOperation_InternalRef = value
        End Set
    End Property


    Public Property PaymentOperation_CashStateRef() As GBasic.GBString
        Get
            PaymentOperation_CashStateRef = mvarPaymentOperation_CashStateRef
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarPaymentOperation_CashStateRef = value
        End Set
    End Property

    Public Property PaymentOperation_CompanyCode() As GBasic.GBString
        Get
            PaymentOperation_CompanyCode = mvarPaymentOperation_CompanyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarPaymentOperation_CompanyCode = value
        End Set
    End Property

    Public Property MOrderOperation_InternalRef() As Double
        Get
            MOrderOperation_InternalRef = mvarMOrderOperation_InternalRef
        End Get
        Set(ByVal value As Double)
            mvarMOrderOperation_InternalRef = value
        End Set
    End Property

    Public Property MOrderOperation_CashStateRef() As GBasic.GBString
        Get
            MOrderOperation_CashStateRef = mvarMOrderOperation_CashStateRef
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarMOrderOperation_CashStateRef = value
        End Set
    End Property

    Public Property MOrderOperation_CompanyCode() As GBasic.GBString
        Get
            MOrderOperation_CompanyCode = mvarMOrderOperation_CompanyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarMOrderOperation_CompanyCode = value
        End Set
    End Property

    Public Property PriceGroupCode() As GBasic.GBString
        Get
            PriceGroupCode = mvarPriceGroupCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarPriceGroupCode = value
        End Set
    End Property

    Public Property PriceGroupCompanyCode() As GBasic.GBString
        Get
            PriceGroupCompanyCode = mvarPriceGroupCompanyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarPriceGroupCompanyCode = value
        End Set
    End Property

    Public Property NumControlTicket() As Integer
        Get
            NumControlTicket = mvarNumControlTicket
        End Get
        Set(ByVal value As Integer)
            mvarNumControlTicket = value
        End Set
    End Property

    Public Property NumFirstTicket() As Integer
        Get
            NumFirstTicket = mvarNumFirstTicket
        End Get
        Set(ByVal value As Integer)
            mvarNumFirstTicket = value
        End Set
    End Property

    Public Property CurrencyTicketPrice() As GBasic.GBDouble
        Get
            CurrencyTicketPrice = mvarCurrencyTicketPrice
        End Get
        Set(ByVal value As GBasic.GBDouble)
            mvarCurrencyTicketPrice = value
        End Set
    End Property

    Public Property CurrencyAmount() As GBasic.GBDouble
        Get
            CurrencyAmount = mvarCurrencyAmount
        End Get
        Set(ByVal value As GBasic.GBDouble)
            mvarCurrencyAmount = value
        End Set
    End Property

    Public Property TicketQuantity() As Short
        Get
            TicketQuantity = mvarTicketQuantity
        End Get
        Set(ByVal value As Short)
            mvarTicketQuantity = value
        End Set
    End Property

    Public Property TicketMinUnit() As Short
        Get
            TicketMinUnit = mvarTicketMinUnit
        End Get
        Set(ByVal value As Short)
            mvarTicketMinUnit = value
        End Set
    End Property

    Public Property TicketUsage() As Short
        Get
            TicketUsage = mvarTicketUsage
        End Get
        Set(ByVal value As Short)
            mvarTicketUsage = value
        End Set
    End Property

    Public Property TicketCode() As GBasic.GBString
        Get
            TicketCode = mvarTicketCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarTicketCode = value
        End Set
    End Property

    Public Property TicketCompanyCode() As GBasic.GBString
        Get
            TicketCompanyCode = mvarTicketCompanyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarTicketCompanyCode = value
        End Set
    End Property

    Public Property EndValidityDate() As GBasic.GBDate
        Get
            EndValidityDate = mvarEndValidityDate
        End Get
        Set(ByVal value As GBasic.GBDate)
            mvarEndValidityDate = value
        End Set
    End Property

    Public Property StartValidityDate() As GBasic.GBDate
        Get
            StartValidityDate = mvarStartValidityDate
        End Get
        Set(ByVal value As GBasic.GBDate)
            mvarStartValidityDate = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as given; nothing in this class checks it against the EOperation values.
    ''' </summary>
    Public Property OperationType() As GSale.GDeclaration.EOperation
        Get
            OperationType = mvarOperationType
        End Get
        Set(ByVal value As GSale.GDeclaration.EOperation)
            mvarOperationType = value
        End Set
    End Property

    ''' <summary>
    ''' The constructor leaves this date null, so AddNew and Update fail in Mandatory until a caller
    ''' sets a non-null date.
    ''' </summary>
    Public Property OperationDate() As GBasic.GBDate
        Get
            OperationDate = mvarOperationDate
        End Get
        Set(ByVal value As GBasic.GBDate)
            mvarOperationDate = value
        End Set
    End Property

    Public Property TransactionCode() As Integer
        Get
            TransactionCode = mvarTransactionCode
        End Get
        Set(ByVal value As Integer)
            mvarTransactionCode = value
        End Set
    End Property

    Public Property UserCode() As GBasic.GBString
        Get
            UserCode = mvarUserCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarUserCode = value
        End Set
    End Property

    Public Property CashDeskModelCode() As GBasic.GBString
        Get
            CashDeskModelCode = mvarCashDeskModelCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarCashDeskModelCode = value
        End Set
    End Property

    Public Property CashDeskCode() As GBasic.GBString
        Get
            CashDeskCode = mvarCashDeskCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarCashDeskCode = value
        End Set
    End Property

    Public Property InternalRef() As Double
        Get
            InternalRef = mvarInternalRef
        End Get
        Set(ByVal value As Double)
            mvarInternalRef = value
        End Set
    End Property

    Public Property CompanyCode() As GBasic.GBString
        Get
            CompanyCode = mvarCompanyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarCompanyCode = value
        End Set
    End Property

    Public Property Amount() As GBasic.GBDouble
        Get
            Amount = mvarAmount
        End Get
        Set(ByVal value As GBasic.GBDouble)
            mvarAmount = value
        End Set
    End Property

    Public Property Difference() As GBasic.GBDouble
        Get
            Difference = mvarDifference
        End Get
        Set(ByVal value As GBasic.GBDouble)
            mvarDifference = value
        End Set
    End Property

    Public Property RateTax() As GBasic.GBDouble
        Get
            RateTax = mvarRateTax
        End Get
        Set(ByVal value As GBasic.GBDouble)
            mvarRateTax = value
        End Set
    End Property

    Public Property DiscountRate() As GBasic.GBDouble
        Get
            DiscountRate = mvarDiscountRate
        End Get
        Set(ByVal value As GBasic.GBDouble)
            mvarDiscountRate = value
        End Set
    End Property

    Public Property CurrencyCode() As GBasic.GBString
        Get
            CurrencyCode = mvarCurrencyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarCurrencyCode = value
        End Set
    End Property

    ''' <summary>
    ''' Must have a non-empty Value before AddNew or Update. Mandatory checks it only after company
    ''' code has passed.
    ''' </summary>
    Public Property CashState_InternalRef() As GBasic.GBString
        Get
            CashState_InternalRef = mvarCashState_InternalRef
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarCashState_InternalRef = value
        End Set
    End Property

    Public Property TaxAmount() As GBasic.GBDouble
        Get
            TaxAmount = mvarTaxAmount
        End Get
        Set(ByVal value As GBasic.GBDouble)
            mvarTaxAmount = value
        End Set
    End Property

    Public Property NumberOfUnit() As Short
        Get
            NumberOfUnit = mvarNumberOfUnit
        End Get
        Set(ByVal value As Short)
            mvarNumberOfUnit = value
        End Set
    End Property

    ''' <summary>
    ''' Unlike the other setters, this one copies only value.Value into the existing field object.
    ''' ExternalRef keeps its own wrapper, and later changes to the caller's object do not reach it.
    ''' </summary>
    Public Property ExternalRef() As GBasic.GBString
        Get
            ExternalRef = mvarExternalRef
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarExternalRef.Value = value.Value
        End Set
    End Property


    ''' <summary>
    ''' Declared after the properties that use it. Field initializers run before the constructor
    ''' body, so the wrapper already exists when any property or method is called.
    ''' </summary>
    Private mvarExternalRef As New GBasic.GBString 'local copy
    ''' <summary>
    ''' Runs ValidateAddNew, which is the Mandatory check, and calls MAccount only if it passes. The
    ''' result is False on a failed check, or otherwise whatever AddNewOrderOperation returns.
    ''' </summary>
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean
        Dim GChecked As Boolean

        GChecked = True
        GChecked = ValidateAddNew()
        If GChecked Then
            ' The whole object is passed, so MAccount reads every property as it stands at this
            ' moment. GCommit goes through by reference without this class reading it.
            GChecked = GGlobal.MAccount.AddNewOrderOperation(Me, GCommit)
        End If
        AddNew = GChecked
    End Function

    ''' <summary>
    ''' ValidateDelete always returns True, so every call reaches DeleteOrderOperation and its
    ''' result becomes the result of Delete. No required fields are checked before removal.
    ''' </summary>
    Public Function Delete(ByRef GCommit As Boolean) As Boolean
        Dim GChecked As Boolean

        GChecked = True
        GChecked = ValidateDelete()
        If GChecked Then
            GChecked = GGlobal.MAccount.DeleteOrderOperation(Me, GCommit)
        End If
        Delete = GChecked
    End Function

    ''' <summary>
    ''' Same order as AddNew: Mandatory must pass before UpdateOrderOperation is called, and a
    ''' failure leaves the recorded error as the only effect.
    ''' </summary>
    Public Function Update(ByRef GCommit As Boolean) As Boolean
        Dim GChecked As Boolean

        GChecked = True
        GChecked = ValidateUpdate()
        If GChecked Then
            GChecked = GGlobal.MAccount.UpdateOrderOperation(Me, GCommit)
        End If
        Update = GChecked
    End Function
    ''' <summary>
    ''' Tests company code, then cash-state reference, then operation date. Each test depends on
    ''' GChecked still being True, so at most one error is recorded: the first missing field.
    ''' Example: company code "" and date null gives only EMandatoryCompanyCode. VB And does not
    ''' short-circuit, so the later field tests still run, but Error.Init runs only once.
    ''' </summary>
    Private Function Mandatory() As Boolean
        Dim GChecked As Boolean

        GChecked = True
        If mvarCompanyCode.Value = "" Then
            ' Records the error with level NoCorrection, naming this class and method as the
            ' source. The remaining arguments are passed empty or 0.
            GGlobal.GAI.Error.Init(GGlobal.MMessage, EGDDomain.EGDDGOrderOperation, ErrorLabel.EMandatoryCompanyCode, GBasic.GDeclaration.EErrorLevel.NoCorrection, "GOrderOperation", "Mandatory", "", "", 0, "")
            GChecked = False
        End If
        If GChecked And mvarCashState_InternalRef.Value = "" Then
            GGlobal.GAI.Error.Init(GGlobal.MMessage, EGDDomain.EGDDGOrderOperation, ErrorLabel.EMandatoryCashStateInternalRef, GBasic.GDeclaration.EErrorLevel.NoCorrection, "GOrderOperation", "Mandatory", "", "", 0, "")
            GChecked = False
        End If
        ' The date wrapper's null state is used here instead of a comparison with "".
        If GChecked And mvarOperationDate.DateTimeIsNull() Then
            GGlobal.GAI.Error.Init(GGlobal.MMessage, EGDDomain.EGDDGOrderOperation, ErrorLabel.EMandatoryOperationDate, GBasic.GDeclaration.EErrorLevel.NoCorrection, "GOrderOperation", "Mandatory", "", "", 0, "")
            GChecked = False
        End If

        Mandatory = GChecked
    End Function
    ''' <summary>
    ''' Contains no checks and returns True, so Delete depends only on MAccount.
    ''' </summary>
    Private Function ValidateDelete() As Boolean
        Dim GChecked As Boolean

        GChecked = True
        ValidateDelete = GChecked
    End Function

    ''' <summary>
    ''' Shares Mandatory with ValidateAddNew, so update and add require the same fields.
    ''' </summary>
    Private Function ValidateUpdate() As Boolean
        Dim GChecked As Boolean

        GChecked = Mandatory()

        ValidateUpdate = GChecked
    End Function
    Private Function ValidateAddNew() As Boolean
        Dim GChecked As Boolean

        GChecked = Mandatory()


        ValidateAddNew = GChecked
    End Function
    ''' <summary>
    ''' GChecked is set to True just before the If, so the call to MAccount always happens and its
    ''' result is returned. Inside this method the InternalRef parameter hides the InternalRef
    ''' property, so the name means the argument, not this operation's reference.
    ''' </summary>
    Public Function LinkOrderMoreInfo(ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef InternalRef As Double, ByRef Info As GBasic.GBString, ByRef Quantity As Short, ByRef NumOrder As Short, ByRef GCommit As Boolean) As Boolean
        Dim GChecked As Boolean
        GChecked = True
        If GChecked Then
            GChecked = GGlobal.MAccount.LinkOrderMoreInfo(Me, MoreInfoCompanyCode, MoreInfoCode, InternalRef, Info, Quantity, NumOrder, GCommit)
        End If
        LinkOrderMoreInfo = GChecked
    End Function

    ''' <summary>
    ''' Passes the company and code that identify the link, along with this object, with no local
    ''' checks. The result comes straight from UnLinkOrderMoreInfo.
    ''' </summary>
    Public Function UnLinkOrderMoreInfo(ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef GCommit As Boolean) As Boolean
        Dim GChecked As Boolean
        GChecked = True
        If GChecked Then
            GChecked = GGlobal.MAccount.UnLinkOrderMoreInfo(Me, MoreInfoCompanyCode, MoreInfoCode, GCommit)
        End If
        UnLinkOrderMoreInfo = GChecked
    End Function

    ''' <summary>
    ''' Sends only this object and GCommit, so MAccount must pick out the links from this
    ''' operation's own properties.
    ''' </summary>
    Public Function DeleteAllLinkOrderMoreInfo(ByRef GCommit As Boolean) As Boolean
        Dim GChecked As Boolean
        GChecked = True
        If GChecked Then
            GChecked = GGlobal.MAccount.DeleteAllLinkOrderMoreInfo(Me, GCommit)
        End If
        DeleteAllLinkOrderMoreInfo = GChecked
    End Function
    ''' <summary>
    ''' All outputs come back through the ByRef arguments, and the Boolean comes straight from
    ''' MAccount. SearchNumOrder defaults to 0 when omitted.
    ''' </summary>
    Public Function FindFirstLinkOrderMoreInfo(ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef Info As GBasic.GBString, ByRef Quantity As Short, ByRef NumOrder As Short, Optional ByVal SearchNumOrder As Short = 0) As Boolean
        FindFirstLinkOrderMoreInfo = GGlobal.MAccount.FindFirstLinkOrderMoreInfo(Me, MoreInfoCompanyCode, MoreInfoCode, Info, Quantity, NumOrder, SearchNumOrder)
    End Function
    ''' <summary>
    ''' Takes the same output arguments as FindFirstLinkOrderMoreInfo but no search number.
    ''' </summary>
    Public Function FindNextLinkOrderMoreInfo(ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef Info As GBasic.GBString, ByRef Quantity As Short, ByRef NumOrder As Short) As Boolean
        FindNextLinkOrderMoreInfo = GGlobal.MAccount.FindNextLinkOrderMoreInfo(Me, MoreInfoCompanyCode, MoreInfoCode, Info, Quantity, NumOrder)
    End Function
    ''' <summary>
    ''' MoreInfoCode and NumOrder are passed ByVal as inputs, while InternalRef, Info and Quantity
    ''' are ByRef. Here too the InternalRef parameter hides the property of the same name.
    ''' </summary>
    Public Function FindLinkOrderMoreInfoByCodeAndNumOrder(ByVal MoreInfoCode As GBasic.GBString, ByVal NumOrder As Short, ByRef InternalRef As Double, ByRef Info As GBasic.GBString, ByRef Quantity As Short) As Boolean
        FindLinkOrderMoreInfoByCodeAndNumOrder = GGlobal.MAccount.FindLinkOrderMoreInfoByCodeAndNumOrder(Me, MoreInfoCode, NumOrder, InternalRef, Info, Quantity)
    End Function
    ''' <summary>
    ''' Sets strings to "", money wrappers to null, dates to null, and counters and references to 0.
    ''' DiscountRate, NumberOfUnit, NumControlTicket, NumFirstTicket, Voucher, OrderCompanyCode,
    ''' OrderCode and ExternalRef are not touched, so they keep their declaration defaults.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        mvarCashDeskCode.Value = ""
        mvarCashDeskModelCode.Value = ""
        mvarUserCode.Value = ""
        mvarCashState_InternalRef.Value = ""
        ' Amounts and rates start null rather than 0, so an amount that was never set can be told
        ' apart from a real zero.
        mvarAmount.SetNull()
        mvarRateTax.SetNull()
        mvarDifference.SetNull()
        mvarCompanyCode.Value = ""
        mvarInternalRef = 0
        mvarTransactionCode = 0
        mvarOperationDate.SetDateTimeNull()
        ' Nothing is an EOperation member, written in brackets because Nothing is also a VB
        ' keyword.
        mvarOperationType = GSale.GDeclaration.EOperation.[Nothing]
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

        mvarMOrderOperation_CompanyCode.Value = ""
        mvarMOrderOperation_CashStateRef.Value = ""
        mvarMOrderOperation_InternalRef = 0

        mvarPaymentOperation_CompanyCode.Value = ""
        mvarPaymentOperation_CashStateRef.Value = ""
        mvarPaymentOperation_InternalRef = 0
        mvarBInvoice.Value = False
        mvarBDiscount.Value = False
        mvarTaxAmount.SetNull()
    End Sub
    ''' <summary>
    ''' Delegates all resets to Class_Initialize_Renamed, which runs after the field initializers
    ''' have created every wrapper object.
    ''' </summary>
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

End Class
