' Holds one row of a payment-order list report, mostly as GBasic wrappers: payment, client,
' currency, validity, encashment and cancellation details. New creates each wrapper, then
' Class_Initialize_Renamed sets strings to empty and sets dates and amounts to null. A row left
' unfilled therefore reports missing values instead of zero amounts. AddNew passes the finished
' object to MRPaymentOrderList.AddNewGRPaymentOrderList and returns its result.
Option Strict Off
Option Explicit On
Imports GBasic.GBDeclaration

''' <summary>
''' ProgId is the name COM clients use to create this object.
''' </summary>
<System.Runtime.InteropServices.ProgId("GRPaymentOrderList_NET.GRPaymentOrderList")> Public Class GRPaymentOrderList
	
	Private mvarCompanyCode As GBasic.GBString
	Private mvarPaymentCode As GBasic.GBString
	Private mvarPaymentDate As GBasic.GBDate
	Private mvarClientCode As GBasic.GBString
	Private mvarClientName As GBasic.GBString
	Private mvarPaymentType As GBasic.GBString
	Private mvarMainCurrency As GBasic.GBString
	''' <summary>
	''' Amount and CurrencyAmount are separate values with no conversion between them in this class,
	''' so each must be set on its own.
	''' </summary>
	Private mvarAmount As GBasic.GBDouble
	Private mvarCurrencyLabel As GBasic.GBString
	Private mvarCurrencyAmount As GBasic.GBDouble
	''' <summary>
	''' All five date fields start null, so any date the filling code does not set stays null rather
	''' than holding a default date.
	''' </summary>
	Private mvarEndValidityDate As GBasic.GBDate
	Private mvarInsertDate As GBasic.GBDate
	Private mvarEncashDate As GBasic.GBDate
	Private mvarCancelDate As GBasic.GBDate
	Private mvarCancelReasonLabel As GBasic.GBString
	Private mvarExternalRef As GBasic.GBString
    Private mvarComment As GBasic.GBString

    ''' <summary>
    ''' Properties read and replace the stored wrapper directly, with no checks or conversion.
    ''' </summary>
    Public Property CompanyCode() As GBasic.GBString
        Get
            CompanyCode = mvarCompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCompanyCode = Value
        End Set
    End Property


    Public Property PaymentCode() As GBasic.GBString
        Get
            PaymentCode = mvarPaymentCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarPaymentCode = Value
        End Set
    End Property


    Public Property PaymentDate() As GBasic.GBDate
        Get
            PaymentDate = mvarPaymentDate
        End Get
        Set(ByVal Value As GBasic.GBDate)
            mvarPaymentDate = Value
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

    Public Property ClientName() As GBasic.GBString
        Get
            ClientName = mvarClientName
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarClientName = Value
        End Set
    End Property


    Public Property PaymentType() As GBasic.GBString
        Get
            PaymentType = mvarPaymentType
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarPaymentType = Value
        End Set
    End Property


    Public Property MainCurrency() As GBasic.GBString
        Get
            MainCurrency = mvarMainCurrency
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarMainCurrency = Value
        End Set
    End Property

    Public Property Amount() As GBasic.GBDouble
        Get
            Amount = mvarAmount
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            mvarAmount = Value
        End Set
    End Property


    Public Property CurrencyLabel() As GBasic.GBString
        Get
            CurrencyLabel = mvarCurrencyLabel
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCurrencyLabel = Value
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


    Public Property EndValidityDate() As GBasic.GBDate
        Get
            EndValidityDate = mvarEndValidityDate
        End Get
        Set(ByVal Value As GBasic.GBDate)
            mvarEndValidityDate = Value
        End Set
    End Property


    Public Property InsertDate() As GBasic.GBDate
        Get
            InsertDate = mvarInsertDate
        End Get
        Set(ByVal Value As GBasic.GBDate)
            mvarInsertDate = Value
        End Set
    End Property


    Public Property EncashDate() As GBasic.GBDate
        Get
            EncashDate = mvarEncashDate
        End Get
        Set(ByVal Value As GBasic.GBDate)
            mvarEncashDate = Value
        End Set
    End Property


    Public Property CancelDate() As GBasic.GBDate
        Get
            CancelDate = mvarCancelDate
        End Get
        Set(ByVal Value As GBasic.GBDate)
            mvarCancelDate = Value
        End Set
    End Property

    Public Property CancelReasonLabel() As GBasic.GBString
        Get
            CancelReasonLabel = mvarCancelReasonLabel
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCancelReasonLabel = Value
        End Set
    End Property


    Public Property ExternalRef() As GBasic.GBString
        Get
            ExternalRef = mvarExternalRef
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarExternalRef = Value
        End Set
    End Property


    Public Property Comment() As GBasic.GBString
        Get
            Comment = mvarComment
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarComment = Value
        End Set
    End Property

    ''' <summary>
    ''' Hands this object to MRPaymentOrderList for insertion. GCommit is ByRef, so the callee may
    ''' change the caller's flag, and its Boolean result is returned as is.
    ''' </summary>
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean
        AddNew = MRPaymentOrderList.AddNewGRPaymentOrderList(Me, GCommit)
    End Function

    ''' <summary>
    ''' Here amounts use SetNull instead of the 0.0 that GRPaymentOrderHisto and GRSaleHisto assign,
    ''' and dates are explicitly nulled. Unset values therefore stay distinguishable from real
    ''' zeros.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()


        mvarCompanyCode.Value = ""
        mvarPaymentCode.Value = ""
        mvarPaymentDate.SetDateTimeNull()
        mvarClientCode.Value = ""
        mvarClientName.Value = ""
        mvarPaymentType.Value = ""
        mvarMainCurrency.Value = ""
        ' A null amount is not the same as 0.0: a total that was never filled in differs from a
        ' zero total.
        mvarAmount.SetNull()
        mvarCurrencyLabel.Value = ""
        mvarCurrencyAmount.SetNull()
        mvarEndValidityDate.SetDateTimeNull()
        mvarInsertDate.SetDateTimeNull()
        mvarEncashDate.SetDateTimeNull()
        mvarCancelDate.SetDateTimeNull()
        mvarCancelReasonLabel.Value = ""
        mvarExternalRef.Value = ""
        mvarComment.Value = ""

    End Sub

    'Class_Initialize_Renamed was renamed from Class_Initialize to avoid
    'a possible conflict with an already existing member in this project.
    Public Sub New()

        MyBase.New()

        'Création des instances des GB
        mvarCompanyCode = New GBasic.GBString
        ' Each wrapper is created before Class_Initialize_Renamed, which calls methods on all of
        ' them and writes .Value on all of them. A field added to the class needs a line here and
        ' a default there.
        mvarPaymentCode = New GBasic.GBString
        mvarPaymentDate = New GBasic.GBDate
        mvarClientCode = New GBasic.GBString
        mvarClientName = New GBasic.GBString
        mvarPaymentType = New GBasic.GBString
        mvarMainCurrency = New GBasic.GBString
        mvarAmount = New GBasic.GBDouble
        mvarCurrencyLabel = New GBasic.GBString
        mvarCurrencyAmount = New GBasic.GBDouble
        mvarEndValidityDate = New GBasic.GBDate
        mvarInsertDate = New GBasic.GBDate
        mvarEncashDate = New GBasic.GBDate
        mvarCancelDate = New GBasic.GBDate
        mvarCancelReasonLabel = New GBasic.GBString
        mvarExternalRef = New GBasic.GBString
        mvarComment = New GBasic.GBString

        ' Must follow the instance creation above.
        Class_Initialize_Renamed()

    End Sub

End Class
