' Holds two record types for the accounting part. GTransactionOperation keeps one transaction's
' fields in GBasic wrapper objects that it creates and never replaces: getters hand out those
' objects, and setters copy the incoming value into them. AddNew and Update first run Mandatory,
' which needs a company code and a cash-state reference, and only then pass the instance to
' MAccount. Delete goes straight to MAccount. GValidationJournal instead stores whatever wrapper
' it is given, and its Clone builds an independent copy reset to a grand-total row.
Imports GBasic
Public Class GTransactionOperation

    ''' <summary>
    ''' Each wrapper field is created here and kept for the object's lifetime, because every wrapped
    ''' setter writes into it instead of swapping it; the constructor then gives each one its
    ''' starting value.
    ''' </summary>
    Private _companyCode As GBString = New GBString
    Private _cashState_InternalRef As GBString = New GBString
    Private _internalRef As GBDouble = New GBDouble
    Private _cashDeskCode As GBString = New GBString
    Private _cashDeskModelCode As GBString = New GBString
    Private _userCode As GBString = New GBString
    ''' <summary>
    ''' A plain Integer, so unlike the wrapped fields it has no null state and simply starts at 0.
    ''' </summary>
    Private _transactionCode As Integer
    Private _operationDate As GBDate = New GBDate
    Private _mainCurrencyCode As GBString = New GBString
    Private _amount As GBDouble = New GBDouble
    Private _difference As GBDouble = New GBDouble
    Private _contractCustomerCompanyCode As GBString = New GBString
    Private _contractCustomerCode As GBString = New GBString
    Private _voucher As GBString = New GBString
    Private _clientCompanyCode As GBString = New GBString
    Private _clientCode As GBString = New GBString
    Private _numControlTicket As Integer
    Private _externalRef As GBString = New GBString

    Public Property CompanyCode() As GBString
        Get
            ' Returns the owned wrapper itself, so code that writes CompanyCode.Value from outside
            ' changes this record without going through the setter; every getter here works the
            ' same way.
            Return Me._companyCode
        End Get
        Set(ByVal Value As GBString)
            ' Copies the value instead of keeping the argument, so the caller's object and this
            ' record stay separate afterwards; a Nothing argument throws here when .Value is read.
            ' Every wrapped setter below follows this pattern.
            Me._companyCode.Value = Value.Value
        End Set
    End Property

    Public Property CashState_InternalRef() As GBString
        Get
            Return Me._cashState_InternalRef
        End Get
        Set(ByVal Value As GBString)
            Me._cashState_InternalRef.Value = Value.Value
        End Set
    End Property

    Public Property InternalRef() As GBDouble
        Get
            Return Me._internalRef
        End Get
        Set(ByVal Value As GBDouble)
            Me._internalRef.Value = Value.Value
        End Set
    End Property

    Public Property CashDeskCode() As GBString
        Get
            Return Me._cashDeskCode
        End Get
        Set(ByVal Value As GBString)
            Me._cashDeskCode.Value = Value.Value
        End Set
    End Property

    Public Property CashDeskModelCode() As GBString
        Get
            Return Me._cashDeskModelCode
        End Get
        Set(ByVal Value As GBString)
            Me._cashDeskModelCode.Value = Value.Value
        End Set
    End Property

    Public Property UserCode() As GBString
        Get
            Return Me._userCode
        End Get
        Set(ByVal Value As GBString)
            Me._userCode.Value = Value.Value
        End Set
    End Property

    Public Property TransactionCode() As Integer
        Get
            Return Me._transactionCode
        End Get
        Set(ByVal Value As Integer)
            Me._transactionCode = Value
        End Set
    End Property

    Public Property OperationDate() As GBDate
        Get
            Return Me._operationDate
        End Get
        Set(ByVal Value As GBDate)
            Me._operationDate.Value = Value.Value
        End Set
    End Property

    Public Property MainCurrencyCode() As GBString
        Get
            Return Me._mainCurrencyCode
        End Get
        Set(ByVal Value As GBString)
            Me._mainCurrencyCode.Value = Value.Value
        End Set
    End Property

    Public Property Amount() As GBDouble
        Get
            Return Me._amount
        End Get
        Set(ByVal Value As GBDouble)
            Me._amount.Value = Value.Value
        End Set
    End Property

    Public Property Difference() As GBDouble
        Get
            Return Me._difference
        End Get
        Set(ByVal Value As GBDouble)
            Me._difference.Value = Value.Value
        End Set
    End Property

    Public Property ContractCustomerCompanyCode() As GBString
        Get
            Return Me._contractCustomerCompanyCode
        End Get
        Set(ByVal Value As GBString)
            Me._contractCustomerCompanyCode.Value = Value.Value
        End Set
    End Property

    Public Property ContractCustomerCode() As GBString
        Get
            Return Me._contractCustomerCode
        End Get
        Set(ByVal Value As GBString)
            Me._contractCustomerCode.Value = Value.Value
        End Set
    End Property

    Public Property Voucher() As GBString
        Get
            Return Me._voucher
        End Get
        Set(ByVal Value As GBString)
            Me._voucher.Value = Value.Value
        End Set
    End Property

    Public Property ClientCompanyCode() As GBString
        Get
            Return Me._clientCompanyCode
        End Get
        Set(ByVal Value As GBString)
            Me._clientCompanyCode.Value = Value.Value
        End Set
    End Property

    Public Property ClientCode() As GBString
        Get
            Return Me._clientCode
        End Get
        Set(ByVal Value As GBString)
            Me._clientCode.Value = Value.Value
        End Set
    End Property

    Public Property NumControlTicket() As Integer
        Get
            Return Me._numControlTicket
        End Get
        Set(ByVal Value As Integer)
            Me._numControlTicket = Value
        End Set
    End Property

    Public Property ExternalRef() As GBString
        Get
            Return Me._externalRef
        End Get
        Set(ByVal Value As GBString)
            Me._externalRef.Value = Value.Value
        End Set
    End Property

    ''' <summary>
    ''' Strings start empty, the double wrappers and the date start null, and both Integers start at
    ''' 0. A fresh instance therefore fails Mandatory until CompanyCode and CashState_InternalRef
    ''' are filled.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me._companyCode.Value = String.Empty
        Me._cashState_InternalRef.Value = String.Empty
        Me._internalRef.SetNull()
        Me._cashDeskCode.Value = String.Empty
        Me._cashDeskModelCode.Value = String.Empty
        Me._userCode.Value = String.Empty
        Me._transactionCode = 0
        Me._operationDate.SetDateTimeNull()
        Me._mainCurrencyCode.Value = String.Empty
        Me._amount.SetNull()
        Me._difference.SetNull()
        Me._contractCustomerCompanyCode.Value = String.Empty
        Me._contractCustomerCode.Value = String.Empty
        Me._voucher.Value = String.Empty
        Me._clientCompanyCode.Value = String.Empty
        Me._clientCode.Value = String.Empty
        Me._numControlTicket = 0
        Me._externalRef.Value = String.Empty
    End Sub

    ''' <summary>
    ''' Values 0 and 1. Each is passed as the error code to GAI.Error.Init, so the reported error
    ''' tells which mandatory field was missing.
    ''' </summary>
    Private Enum ErrorLabel
        EMandatoryCompanyCode
        EMandatoryCashStateInternalRef
    End Enum

    ''' <summary>
    ''' Checks the two keys in a fixed order and stops at the first gap, so when both are empty only
    ''' the company-code error is raised. Only null or empty strings fail, so a value of spaces
    ''' passes. Returns True once both are set.
    ''' </summary>
    Private Function Mandatory() As Boolean

        If String.IsNullOrEmpty(Me._companyCode.Value) Then

            ' The error is recorded at normal level under the transaction-operation domain before
            ' False is returned. The caller gets only the Boolean and must read the details from
            ' the error object.
            GAI.Error.Init(MMessage, GDeclaration.EGDDomain.EGDDGTransactionOperation, ErrorLabel.EMandatoryCompanyCode, GBasic.GDeclaration.EErrorLevel.ENormal, "TransactionOperation", "Mandatory", "", "", 0, "")
            Return False
        End If

        If String.IsNullOrEmpty(Me._cashState_InternalRef.Value) Then

            GAI.Error.Init(MMessage, GDeclaration.EGDDomain.EGDDGTransactionOperation, ErrorLabel.EMandatoryCashStateInternalRef, GBasic.GDeclaration.EErrorLevel.ENormal, "TransactionOperation", "Mandatory", "", "", 0, "")
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Calls MAccount only when Mandatory passes; otherwise it returns False and nothing is
    ''' inserted. GCommit is passed on by reference, so whatever MAccount writes to it reaches the
    ''' caller.
    ''' </summary>
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean

        If Me.Mandatory() Then Return MAccount.AddNewTransactionOperation(Me, GCommit) Else Return False
    End Function

    ''' <summary>
    ''' No Mandatory check here, so a record with empty keys is still handed to MAccount, and its
    ''' result is returned unchanged.
    ''' </summary>
    Public Function Delete(ByRef GCommit As Boolean) As Boolean

        Return MAccount.DeleteTransactionOperation(Me, GCommit)
    End Function

    ''' <summary>
    ''' Uses the same gate as AddNew: a record missing either key is rejected with an error before
    ''' MAccount.UpdateTransactionOperation is ever called.
    ''' </summary>
    Public Function Update(ByRef GCommit As Boolean) As Boolean

        If Me.Mandatory() Then Return MAccount.UpdateTransactionOperation(Me, GCommit) Else Return False
    End Function
End Class

''' <summary>
''' A journal row with company, user, period, validation type, row type, amount and signature.
''' Unlike GTransactionOperation, its setters store the passed wrapper itself. After an assignment,
''' this object and the caller share one GBString, GBDouble or GBDate, and a change made through
''' either one is seen by both.
''' </summary>
Friend Class GValidationJournal

    Private mvarCompanyCode As GBString = New GBString
    Private mvarUserCode As GBString = New GBString
    Private mvarLabel As GBString = New GBString
    Private mvarSignature As GBString = New GBString
    Private mvarAmount As GBDouble = New GBDouble
    Private mvarCreationDate As GBDate = New GBDate
    Private mvarStartDate As GBDate = New GBDate
    Private mvarEndDate As GBDate = New GBDate
    ''' <summary>
    ''' No constructor sets these two enum fields, so they start at their first members, Day and
    ''' GrantTotal.
    ''' </summary>
    Private mvarValidationType As GDeclaration.EValidationJournalType
    Private mvarRowType As GDeclaration.EValidationJournalRowType

    Public Property CompanyCode() As GBString
        Get
            CompanyCode = mvarCompanyCode
        End Get

        Set(ByVal Value As GBString)
            ' Replaces the field's reference. The wrapper created at declaration is dropped in
            ' favour of the caller's object.
            mvarCompanyCode = Value
        End Set
    End Property

    Public Property UserCode() As GBString
        Get
            UserCode = mvarUserCode
        End Get

        Set(ByVal Value As GBString)
            mvarUserCode = Value
        End Set
    End Property

    Public Property Label() As GBString
        Get
            Label = mvarLabel
        End Get
        Set(ByVal Value As GBString)
            mvarLabel = Value
        End Set
    End Property

    Public Property Signature() As GBString
        Get
            Signature = mvarSignature
        End Get
        Set(ByVal Value As GBString)
            mvarSignature = Value
        End Set
    End Property

    Public Property Amount() As GBDouble
        Get
            Amount = mvarAmount
        End Get
        Set(ByVal Value As GBDouble)
            mvarAmount = Value
        End Set
    End Property

    Public Property CreationDate() As GBDate
        Get

            CreationDate = mvarCreationDate
        End Get
        Set(ByVal Value As GBDate)
            mvarCreationDate = Value
        End Set
    End Property

    Public Property StartDate() As GBDate
        Get
            StartDate = mvarStartDate
        End Get
        Set(ByVal Value As GBDate)
            mvarStartDate = Value
        End Set
    End Property

    Public Property EndDate() As GBDate
        Get
            EndDate = mvarEndDate
        End Get
        Set(ByVal Value As GBDate)
            mvarEndDate = Value
        End Set
    End Property

    Public Property ValidationType() As GDeclaration.EValidationJournalType
        Get
            ValidationType = mvarValidationType
        End Get
        Set(ByVal Value As GDeclaration.EValidationJournalType)
            mvarValidationType = Value
        End Set
    End Property

    Public Property RowType() As GDeclaration.EValidationJournalRowType
        Get
            RowType = mvarRowType
        End Get
        Set(ByVal Value As GDeclaration.EValidationJournalRowType)
            mvarRowType = Value
        End Set
    End Property

    ''' <summary>
    ''' Builds a new journal that keeps its own freshly created wrappers and writes the values into
    ''' them, so it shares no objects with the source. Start and end dates keep only their date
    ''' part, so a start at 14:30 becomes midnight of the same day, while CreationDate keeps its
    ''' time. The result is always a GrantTotal row with an empty label, whatever the source's
    ''' RowType and Label were.
    ''' </summary>
    Public Function Clone() As GValidationJournal

        Clone = New GValidationJournal
        With Clone
            .CompanyCode.Value = Me.CompanyCode.Value
            .UserCode.Value = Me.UserCode.Value
            With .StartDate
                .Value = Me.StartDate.Value.Date
            End With
            With .EndDate
                .Value = Me.EndDate.Value.Date
            End With
            With .CreationDate
                .Value = Me.CreationDate.Value
            End With
            .ValidationType = Me.ValidationType
            .RowType = GDeclaration.EValidationJournalRowType.GrantTotal
            .Label.Value = String.Empty
            ' Amount and Signature are copied by value like the others, so later changes to the
            ' source's wrappers do not reach the clone.
            .Amount.Value = Me.Amount.Value
            .Signature.Value = Me.Signature.Value
        End With
    End Function
End Class
