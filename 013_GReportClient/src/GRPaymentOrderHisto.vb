' Holds one row of payment-order history report data as GBasic-wrapped strings, dates and doubles
' plus a few plain numeric fields, and hands itself to
' MRPaymentOrderHisto.AddNewGRPaymentOrderHisto for storage. The constructor creates every wrapper
' before Class_Initialize_Renamed runs, because that routine writes through the .Value of those
' wrappers. Callers fill the properties and then call AddNew, which returns the storing routine's
' Boolean result.
Option Strict Off
Option Explicit On
Imports GBasic.GBDeclaration

''' <summary>
''' ProgId is the name COM clients use to create this class, so changing the string breaks any
''' client that creates it by that name.
''' </summary>
<System.Runtime.InteropServices.ProgId("GRPaymentOrderHisto_NET.GRPaymentOrderHisto")> Public Class GRPaymentOrderHisto
	
	''' <summary>
	''' Each wrapper field is only usable once New has assigned an instance to it.
	''' </summary>
	Private mvarCompanyCode As GBasic.GBString
	Private mvarPaymentOrderCode As GBasic.GBString
	Private mvarPaymentDate As GBasic.GBDate
	''' <summary>
	''' Byte fields hold 0 to 255. With Option Strict Off a wider value can be assigned, but an
	''' out-of-range value raises an overflow at run time.
	''' </summary>
	Private mvarStatus As Byte
	Private mvarClient As GBasic.GBString
	Private mvarPaymentTypeCode As GBasic.GBString
	Private mvarLabel As GBasic.GBString
	Private mvarOrderPaymentType As Byte
	Private mvarNbOperation As Integer
	Private mvarAmount As GBasic.GBDouble
	Private mvarEuroAmount As GBasic.GBDouble
	Private mvarDifference As GBasic.GBDouble
	Private mvarCurrencyAmount As GBasic.GBDouble
	Private mvarCurrencyFormat As GBasic.GBString
	Private mvarCurrencyCodeAlpha As GBasic.GBString
	Private mvarEndValidityDate As GBasic.GBDate
	Private mvarEncashDate As GBasic.GBDate
	''' <summary>
	''' Col1 to Col6 carry no rule in this class, and their content is set entirely by the code that
	''' fills the row.
	''' </summary>
	Private mvarCol1 As GBasic.GBString
	Private mvarCol2 As GBasic.GBString
	Private mvarCol3 As GBasic.GBString
	Private mvarCol4 As GBasic.GBString
	Private mvarCol5 As GBasic.GBString
	Private mvarCol6 As GBasic.GBString
    ''' <summary>
    ''' Like the payment dates and Difference, the period fields get an instance in New but no value
    ''' in Class_Initialize_Renamed, so they keep whatever state the GBasic constructors give them.
    ''' </summary>
    Private mvarPeriodStartDate As GBasic.GBDate
    Private mvarPeriodEndDate As GBasic.GBDate
    Private mvarPeriodLabel As GBasic.GBString

    ''' <summary>
    ''' Each wrapper-typed property returns the stored field, and its setter replaces the field with
    ''' the object passed in. No property validates or converts its input.
    ''' </summary>
    Public Property CompanyCode() As GBasic.GBString
        Get
            CompanyCode = mvarCompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCompanyCode = Value
        End Set
    End Property

    Public Property PaymentOrderCode() As GBasic.GBString
        Get
            PaymentOrderCode = mvarPaymentOrderCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarPaymentOrderCode = Value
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


    ''' <summary>
    ''' Status is stored exactly as given, with no limit beyond the Byte range.
    ''' </summary>
    Public Property Status() As Byte
        Get
            Status = mvarStatus
        End Get
        Set(ByVal Value As Byte)
            mvarStatus = Value
        End Set
    End Property


    Public Property Client() As GBasic.GBString
        Get
            Client = mvarClient
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarClient = Value
        End Set
    End Property


    Public Property PaymentTypeCode() As GBasic.GBString
        Get
            PaymentTypeCode = mvarPaymentTypeCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarPaymentTypeCode = Value
        End Set
    End Property


    Public Property Label() As GBasic.GBString
        Get
            Label = mvarLabel
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarLabel = Value
        End Set
    End Property


    Public Property OrderPaymentType() As Byte
        Get
            OrderPaymentType = mvarOrderPaymentType
        End Get
        Set(ByVal Value As Byte)
            mvarOrderPaymentType = Value
        End Set
    End Property


    Public Property NbOperation() As Integer
        Get
            NbOperation = mvarNbOperation
        End Get
        Set(ByVal Value As Integer)
            mvarNbOperation = Value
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


    Public Property EuroAmount() As GBasic.GBDouble
        Get
            EuroAmount = mvarEuroAmount
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            mvarEuroAmount = Value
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

    Public Property CurrencyFormat() As GBasic.GBString
        Get
            CurrencyFormat = mvarCurrencyFormat
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCurrencyFormat = Value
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

    Public Property EncashDate() As GBasic.GBDate
        Get
            EncashDate = mvarEncashDate
        End Get
        Set(ByVal Value As GBasic.GBDate)
            mvarEncashDate = Value
        End Set
    End Property


    Public Property CurrencyCodeAlpha() As GBasic.GBString
        Get
            CurrencyCodeAlpha = mvarCurrencyCodeAlpha
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCurrencyCodeAlpha = Value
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

    Public Property Col1() As GBasic.GBString
        Get
            Col1 = mvarCol1
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCol1 = Value
        End Set
    End Property

    Public Property Col2() As GBasic.GBString
        Get
            Col2 = mvarCol2
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCol2 = Value
        End Set
    End Property

    Public Property Col3() As GBasic.GBString
        Get
            Col3 = mvarCol3
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCol3 = Value
        End Set
    End Property

    Public Property Col4() As GBasic.GBString
        Get
            Col4 = mvarCol4
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCol4 = Value
        End Set
    End Property

    Public Property Col5() As GBasic.GBString
        Get
            Col5 = mvarCol5
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCol5 = Value
        End Set
    End Property

    Public Property Col6() As GBasic.GBString
        Get
            Col6 = mvarCol6
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCol6 = Value
        End Set
    End Property

    Public Property PeriodLabel() As GBasic.GBString
        Get
            PeriodLabel = mvarPeriodLabel
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarPeriodLabel = Value
        End Set
    End Property

    Public Property PeriodStartDate() As GBasic.GBDate
        Get
            PeriodStartDate = mvarPeriodStartDate
        End Get
        Set(ByVal Value As GBasic.GBDate)
            mvarPeriodStartDate = Value
        End Set
    End Property

    Public Property PeriodEndDate() As GBasic.GBDate
        Get
            PeriodEndDate = mvarPeriodEndDate
        End Get
        Set(ByVal Value As GBasic.GBDate)
            mvarPeriodEndDate = Value
        End Set
    End Property
    ''' <summary>
    ''' Delegates the whole insert to MRPaymentOrderHisto, passing this object. Because GCommit is
    ''' ByRef, that routine can change the caller's variable, and its Boolean result is returned
    ''' unchanged.
    ''' </summary>
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean
        AddNew = MRPaymentOrderHisto.AddNewGRPaymentOrderHisto(Me, GCommit)
    End Function

    ''' <summary>
    ''' Works on the wrappers New has just created, so it must stay after those assignments. It sets
    ''' strings to empty, the three amounts to 0.0, and the Byte and Integer fields to 0.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()


        mvarCompanyCode.Value = ""
        mvarPaymentOrderCode.Value = ""
        mvarStatus = 0
        mvarClient.Value = ""
        mvarPaymentTypeCode.Value = ""
        mvarLabel.Value = ""
        mvarOrderPaymentType = 0
        mvarNbOperation = 0
        ' Amounts start at 0.0 rather than null, so an amount that is never filled in reads as
        ' zero.
        mvarAmount.Value = 0.0#
        mvarEuroAmount.Value = 0.0#
        mvarCurrencyAmount.Value = 0.0#
        mvarCurrencyFormat.Value = ""
        mvarCurrencyCodeAlpha.Value = ""
        mvarCol1.Value = ""
        mvarCol2.Value = ""
        mvarCol3.Value = ""
        mvarCol4.Value = ""
        mvarCol5.Value = ""
        mvarCol6.Value = ""

    End Sub
	
	'Class_Initialize_Renamed was renamed from Class_Initialize to avoid
	'a possible conflict with an already existing member in this project.
    Public Sub New()

        MyBase.New()

        'Création des instances des GB
        mvarCompanyCode = New GBasic.GBString
        ' Every GBasic field gets its own instance here, including the fields
        ' Class_Initialize_Renamed leaves untouched. A new wrapper field must be added here, or it
        ' is never created.
        mvarPaymentOrderCode = New GBasic.GBString
        mvarPaymentDate = New GBasic.GBDate
        mvarClient = New GBasic.GBString
        mvarPaymentTypeCode = New GBasic.GBString
        mvarLabel = New GBasic.GBString
        mvarAmount = New GBasic.GBDouble
        mvarEuroAmount = New GBasic.GBDouble
        mvarDifference = New GBasic.GBDouble
        mvarCurrencyAmount = New GBasic.GBDouble
        mvarCurrencyFormat = New GBasic.GBString
        mvarCurrencyCodeAlpha = New GBasic.GBString
        mvarEndValidityDate = New GBasic.GBDate
        mvarEncashDate = New GBasic.GBDate
        mvarCol1 = New GBasic.GBString
        mvarCol2 = New GBasic.GBString
        mvarCol3 = New GBasic.GBString
        mvarCol4 = New GBasic.GBString
        mvarCol5 = New GBasic.GBString
        mvarCol6 = New GBasic.GBString
        mvarPeriodStartDate = New GBasic.GBDate
        mvarPeriodEndDate = New GBasic.GBDate
        mvarPeriodLabel = New GBasic.GBString

        ' Runs last so that every wrapper it writes to already exists.
        Class_Initialize_Renamed()

    End Sub

End Class
