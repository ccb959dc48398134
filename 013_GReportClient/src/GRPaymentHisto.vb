' Carries one record of values as properties: a payment type code and label, a Byte
' OrderPaymentType, an Integer NbOperation, Amount, EuroAmount and CurrencyAmount wrappers with a
' currency format and alphabetic currency code, an operation date, a Difference value, six generic
' text columns and a period. The constructor resets part of the fields through
' Class_Initialize_Renamed and callers fill the rest. AddNew passes the instance to
' GGlobal.MRPaymentHisto.AddNewGRPaymentHisto and returns its result. Accessors only read and
' replace backing fields.
Option Strict Off
Option Explicit On
''' <summary>
''' The ProgId attribute fixes GRPaymentHisto_NET.GRPaymentHisto as the name COM clients use to
''' create this class, so a client must use this exact string.
''' </summary>
<System.Runtime.InteropServices.ProgId("GRPaymentHisto_NET.GRPaymentHisto")> Public Class GRPaymentHisto

    '--- Release 2.7 25/01/2000 : arrondi quantité
    ' gestion des colonnes

    '*** gestion des colonnes
    Private mvarCol1 As New GBasic.GBString
    ''' <summary>
    ''' The column fields come before the other data and are exposed by Col1 to Col6 just below;
    ''' only Col1 and Col2 receive an empty Value at construction.
    ''' </summary>
    Private mvarCol2 As New GBasic.GBString
    Private mvarCol3 As New GBasic.GBString
    Private mvarCol4 As New GBasic.GBString
    Private mvarCol5 As New GBasic.GBString
    Private mvarCol6 As New GBasic.GBString
    '***

    Public Property Col1() As GBasic.GBString
        Get
            Col1 = mvarCol1
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarCol1 = value
        End Set
    End Property

    Public Property Col2() As GBasic.GBString
        Get
            Col2 = mvarCol2
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarCol2 = value
        End Set
    End Property

    Public Property Col3() As GBasic.GBString
        Get
            Col3 = mvarCol3
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarCol3 = value
        End Set
    End Property

    Public Property Col4() As GBasic.GBString
        Get
            Col4 = mvarCol4
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarCol4 = value
        End Set
    End Property

    Public Property Col5() As GBasic.GBString
        Get
            Col5 = mvarCol5
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarCol5 = value
        End Set
    End Property

    Public Property Col6() As GBasic.GBString
        Get
            Col6 = mvarCol6
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarCol6 = value
        End Set
    End Property
    '***

    Private mvarPaymentTypeCode As New GBasic.GBString
    Public Property PaymentTypeCode() As GBasic.GBString
        Get
            PaymentTypeCode = mvarPaymentTypeCode
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarPaymentTypeCode = vData
        End Set
    End Property

    Private mvarLabel As New GBasic.GBString
    Public Property Label() As GBasic.GBString
        Get
            Label = mvarLabel
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarLabel = vData
        End Set
    End Property

    ''' <summary>
    ''' OrderPaymentType is a Byte starting at 0, so it holds 0 to 255, and an Integer such as 256
    ''' assigned under Option Strict Off throws OverflowException at run time.
    ''' </summary>
    Private mvarOrderPaymentType As Byte
    Public Property OrderPaymentType() As Byte
        Get
            OrderPaymentType = mvarOrderPaymentType
        End Get
        Set(ByVal vData As Byte)
            mvarOrderPaymentType = vData
        End Set
    End Property

    ''' <summary>
    ''' NbOperation is a plain Integer starting at 0, and a Double assigned to it is rounded half to
    ''' even, so 4.5 stores 4.
    ''' </summary>
    Private mvarNbOperation As Integer
    Public Property NbOperation() As Integer
        Get
            NbOperation = mvarNbOperation
        End Get
        Set(ByVal vData As Integer)
            mvarNbOperation = vData
        End Set
    End Property

    Private mvarAmount As New GBasic.GBDouble
    Public Property Amount() As GBasic.GBDouble
        Get
            Amount = mvarAmount
        End Get
        Set(ByVal vData As GBasic.GBDouble)
            mvarAmount = vData
        End Set
    End Property

    Private mvarEuroAmount As New GBasic.GBDouble
    Public Property EuroAmount() As GBasic.GBDouble
        Get
            EuroAmount = mvarEuroAmount
        End Get
        Set(ByVal vData As GBasic.GBDouble)
            mvarEuroAmount = vData
        End Set
    End Property

    ''' <summary>
    ''' CurrencyAmount, Amount and EuroAmount are three independent wrappers; CurrencyFormat and
    ''' CurrencyCodeAlpha are kept as plain text, and nothing here applies the format to any amount.
    ''' </summary>
    Private mvarCurrencyAmount As New GBasic.GBDouble
    Public Property CurrencyAmount() As GBasic.GBDouble
        Get
            CurrencyAmount = mvarCurrencyAmount
        End Get
        Set(ByVal vData As GBasic.GBDouble)
            mvarCurrencyAmount = vData
        End Set
    End Property

    Private mvarCurrencyFormat As New GBasic.GBString
    Public Property CurrencyFormat() As GBasic.GBString
        Get
            CurrencyFormat = mvarCurrencyFormat
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarCurrencyFormat = vData
        End Set
    End Property

    ''' <summary>
    ''' OperationDate is not reset in Class_Initialize_Renamed, so it keeps the state of a new
    ''' GBDate until assigned.
    ''' </summary>
    Private mvarOperationDate As New GBasic.GBDate
    Public Property OperationDate() As GBasic.GBDate
        Get
            OperationDate = mvarOperationDate
        End Get
        Set(ByVal vData As GBasic.GBDate)
            mvarOperationDate = vData
        End Set
    End Property

    Private mvarCurrencyCodeAlpha As New GBasic.GBString
    Public Property CurrencyCodeAlpha() As GBasic.GBString
        Get
            CurrencyCodeAlpha = mvarCurrencyCodeAlpha
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarCurrencyCodeAlpha = vData
        End Set
    End Property

    '--- Release 2.4 24/12/1999 : Ajout de Difference dans GRPaymentHisto
    Private mvarDifference As New GBasic.GBDouble
    ''' <summary>
    ''' Difference is stored as given, is not computed from the amounts in this class, and is left
    ''' out of Class_Initialize_Renamed.
    ''' </summary>
    Public Property Difference() As GBasic.GBDouble
        Get
            Difference = mvarDifference
        End Get
        Set(ByVal vData As GBasic.GBDouble)
            mvarDifference = vData
        End Set
    End Property
    '--- Fin Release 2.4 24/12/1999

    '*** gestion de la période
    Private mvarPeriodLabel As New GBasic.GBString
    ''' <summary>
    ''' The period fields are not reset at construction, and their setters accept any label, start
    ''' and end without checking that the dates are in order.
    ''' </summary>
    Public Property PeriodLabel() As GBasic.GBString
        Get
            PeriodLabel = mvarPeriodLabel
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarPeriodLabel = value
        End Set
    End Property

    Private mvarPeriodStartDate As New GBasic.GBDate
    Public Property PeriodStartDate() As GBasic.GBDate
        Get
            PeriodStartDate = mvarPeriodStartDate
        End Get
        Set(ByVal value As GBasic.GBDate)
            mvarPeriodStartDate = value
        End Set
    End Property

    Private mvarPeriodEndDate As New GBasic.GBDate
    Public Property PeriodEndDate() As GBasic.GBDate
        Get
            PeriodEndDate = mvarPeriodEndDate
        End Get
        Set(ByVal value As GBasic.GBDate)
            mvarPeriodEndDate = value
        End Set
    End Property
    '***

    '*** AddNew ***
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean
        ' Me is passed so the callee reads the record as currently filled; GCommit is ByRef, so
        ' the callee may change the caller's variable, and its Boolean result is returned
        ' unchanged.
        AddNew = GGlobal.MRPaymentHisto.AddNewGRPaymentHisto(Me, GCommit)
    End Function
    '***

    '*** Méthodes inchangées par rapport à Euro 1.0 **************************************************************************************

    '*** Initialize ***
    Private Sub Class_Initialize_Renamed()

        ' The payment fields and the first two columns are reset here, while Col3 to Col6,
        ' Difference, OperationDate and the period fields stay as freshly constructed wrappers, so
        ' code that needs them empty must set them.
        mvarPaymentTypeCode.Value = ""
        mvarLabel.Value = ""
        mvarOrderPaymentType = 0
        mvarNbOperation = 0
        mvarAmount.Value = 0
        mvarEuroAmount.Value = 0
        mvarCurrencyAmount.Value = 0
        mvarCurrencyFormat.Value = ""
        mvarCurrencyCodeAlpha.Value = ""

        '*** gestion des colonnes
        mvarCol1.Value = ""
        mvarCol2.Value = ""
        '***

    End Sub
    '***

    '*************************************************************************************************************************************

    '*** Constructeur *******************************************************************************************************************
    Public Sub New()
        MyBase.New()

        ' Field initializers run right after MyBase.New, so the wrappers reset by this call
        ' already exist.
        Class_Initialize_Renamed()

    End Sub
    '*************************************************************************************************************************************

End Class
