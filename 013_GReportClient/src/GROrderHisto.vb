' Carries one record of values as properties: company, order, ticket, client, price group and
' label texts, a Byte Status, an Integer Quantity, Price, EuroPrice, Amount and EuroAmount
' wrappers, a GBBoolean Valid, six generic text columns and a period with start date, end date and
' label. Construction resets the main fields through Class_Initialize_Renamed. The caller then
' fills the properties, and AddNew hands the instance to GGlobal.MROrderHisto.AddNewGROrderHisto
' and returns what that call returns. Getters and setters only read and replace their backing
' fields.
Option Strict Off
Option Explicit On
''' <summary>
''' The ProgId attribute fixes GROrderHisto_NET.GROrderHisto as the name COM clients use to create
''' this class, so a client must use this exact string.
''' </summary>
<System.Runtime.InteropServices.ProgId("GROrderHisto_NET.GROrderHisto")> Public Class GROrderHisto

    '--- Release 2.7 25/01/2000 : arrondi quantité
    ' gestion des colonnes

    '*** gestion des colonnes
    Private mvarCol1 As New GBasic.GBString
    Private mvarCol2 As New GBasic.GBString
    Private mvarCol3 As New GBasic.GBString
    Private mvarCol4 As New GBasic.GBString
    Private mvarCol5 As New GBasic.GBString
    Private mvarCol6 As New GBasic.GBString
    '***

    Private mvarCompanyCode As New GBasic.GBString
    Public Property CompanyCode() As GBasic.GBString
        Get
            CompanyCode = mvarCompanyCode
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarCompanyCode = vData
        End Set
    End Property


    ''' <summary>
    ''' OrderCode is stored as free text beside CompanyCode and Ticket, and this class places no
    ''' constraint on its content or uniqueness.
    ''' </summary>
    Private mvarOrderCode As New GBasic.GBString
    Public Property OrderCode() As GBasic.GBString
        Get
            OrderCode = mvarOrderCode
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarOrderCode = vData
        End Set
    End Property


    ''' <summary>
    ''' Status is a Byte, so it holds 0 to 255 and starts at 0; under Option Strict Off an Integer
    ''' such as 256 can be assigned in code but throws OverflowException when the assignment runs.
    ''' </summary>
    Private mvarStatus As Byte
    Public Property Status() As Byte
        Get
            Status = mvarStatus
        End Get
        Set(ByVal vData As Byte)
            mvarStatus = vData
        End Set
    End Property


    Private mvarTicket As New GBasic.GBString
    Public Property Ticket() As GBasic.GBString
        Get
            Ticket = mvarTicket
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarTicket = vData
        End Set
    End Property


    Private mvarClient As New GBasic.GBString
    Public Property Client() As GBasic.GBString
        Get
            Client = mvarClient
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarClient = vData
        End Set
    End Property


    Private mvarPriceGroupCode As New GBasic.GBString
    Public Property PriceGroupCode() As GBasic.GBString
        Get
            PriceGroupCode = mvarPriceGroupCode
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarPriceGroupCode = vData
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
    ''' Quantity is a plain Integer starting at 0; a Double assigned to it is rounded half to even,
    ''' so 7.5 stores 8 and 6.5 stores 6.
    ''' </summary>
    Private mvarQuantity As Integer
    Public Property Quantity() As Integer
        Get
            Quantity = mvarQuantity
        End Get
        Set(ByVal vData As Integer)
            mvarQuantity = vData
        End Set
    End Property


    Private mvarPrice As New GBasic.GBDouble
    Public Property Price() As GBasic.GBDouble
        Get
            Price = mvarPrice
        End Get
        Set(ByVal vData As GBasic.GBDouble)
            mvarPrice = vData
        End Set
    End Property


    ''' <summary>
    ''' EuroPrice and EuroAmount are stored independently of Price and Amount, and no conversion or
    ''' multiplication by Quantity happens in this class, so each must be set by the caller.
    ''' </summary>
    Private mvarEuroPrice As New GBasic.GBDouble
    Public Property EuroPrice() As GBasic.GBDouble
        Get
            EuroPrice = mvarEuroPrice
        End Get
        Set(ByVal vData As GBasic.GBDouble)
            mvarEuroPrice = vData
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


    '--- Release 2.6 12/01/2000 : ajout de Valid dans GROrderHisto
    Private mvarValid As New GBasic.GBBoolean
    ''' <summary>
    ''' Valid is a GBBoolean wrapper here, reset to False at construction, whereas GRMileHisto uses
    ''' a plain Short for the same property name, so the two are not interchangeable when values
    ''' move between records.
    ''' </summary>
    Public Property Valid() As GBasic.GBBoolean
        Get
            Valid = mvarValid
        End Get
        Set(ByVal vData As GBasic.GBBoolean)
            mvarValid = vData
        End Set
    End Property
    '--- Fin Release 2.6 12/01/2000


    '*** gestion des colonnes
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

    '*** gestion de la période
    Private mvarPeriodStartDate As New GBasic.GBDate
    ''' <summary>
    ''' The period fields are not reset in Class_Initialize_Renamed and keep the state of a freshly
    ''' constructed wrapper until a caller sets them; no check ties PeriodStartDate to
    ''' PeriodEndDate.
    ''' </summary>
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

    Private mvarPeriodLabel As New GBasic.GBString
    Public Property PeriodLabel() As GBasic.GBString
        Get
            PeriodLabel = mvarPeriodLabel
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarPeriodLabel = value
        End Set
    End Property
    '***

    '*** AddNew ***
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean
        ' The callee receives Me and so sees every property as currently set; because GCommit is
        ' ByRef, any change the callee makes to it reaches the caller, and its Boolean result is
        ' returned as is.
        AddNew = GGlobal.MROrderHisto.AddNewGROrderHisto(Me, GCommit)
    End Function
    '***

    '*** Méthodes inchangées par rapport à Euro 1.0 **************************************************************************************

    '*** Initialize ***
    Private Sub Class_Initialize_Renamed()

        ' Text wrappers are emptied, numeric wrappers zeroed and Valid set to False, while Status
        ' is not listed and keeps the Byte default of 0.
        mvarCompanyCode.Value = ""
        mvarOrderCode.Value = ""
        mvarTicket.Value = ""
        mvarClient.Value = ""
        mvarPriceGroupCode.Value = ""
        mvarLabel.Value = ""
        mvarQuantity = 0
        mvarPrice.Value = 0
        mvarEuroPrice.Value = 0
        mvarAmount.Value = 0
        mvarEuroAmount.Value = 0
        mvarValid.Value = False

        '*** gestion des colonnes
        mvarCol1.Value = ""
        mvarCol2.Value = ""
        mvarCol3.Value = ""
        mvarCol4.Value = ""
        mvarCol5.Value = ""
        mvarCol6.Value = ""
        '***

    End Sub
    '***

    '*************************************************************************************************************************************

    '*** Constructeur *******************************************************************************************************************
    Public Sub New()
        MyBase.New()

        ' The As New wrappers are built by the field initializers that run right after MyBase.New,
        ' which is why they can be reset here.
        Class_Initialize_Renamed()

    End Sub
    '*************************************************************************************************************************************

End Class
