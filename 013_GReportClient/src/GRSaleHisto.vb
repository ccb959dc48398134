' Holds one row of sales history report data: ticket, client, price group, label, quantity, prices
' and amounts with euro counterparts, a validity value, six generic columns and a reporting
' period. New creates the GBasic wrappers, then Class_Initialize_Renamed sets strings to empty and
' numeric values to zero. AddNew sends the row to MRSaleHisto.AddNewGRSaleHisto, passing the
' commit flag by reference.
Option Strict Off
Option Explicit On
Imports GBasic.GBDeclaration

''' <summary>
''' ProgId is the COM creation name, so renaming it breaks COM clients that use the old string.
''' </summary>
<System.Runtime.InteropServices.ProgId("GRSaleHisto_NET.GRSaleHisto")> Public Class GRSaleHisto

    Private mvarCompanyCode As GBasic.GBString
    Private mvarTicket As GBasic.GBString
    Private mvarClient As GBasic.GBString
    Private mvarPriceGroupCode As GBasic.GBString
    Private mvarLabel As GBasic.GBString
    ''' <summary>
    ''' Quantity is an Integer here, which is wider than the Short used for quantities in
    ''' GRSOOrderList.
    ''' </summary>
    Private mvarQuantity As Integer
    Private mvarPrice As GBasic.GBDouble
    ''' <summary>
    ''' Euro values are stored alongside Price and Amount, and nothing here calculates one from the
    ''' other, so the filling code must set both.
    ''' </summary>
    Private mvarEuroPrice As GBasic.GBDouble
    Private mvarAmount As GBasic.GBDouble
    Private mvarEuroAmount As GBasic.GBDouble
    ''' <summary>
    ''' Valid is a bare Short, so any Short value is accepted, and nothing in this class restricts
    ''' it to particular codes.
    ''' </summary>
    Private mvarValid As Short
    Private mvarCol1 As GBasic.GBString
    Private mvarCol2 As GBasic.GBString
    Private mvarCol3 As GBasic.GBString
    Private mvarCol4 As GBasic.GBString
    Private mvarCol5 As GBasic.GBString
    Private mvarCol6 As GBasic.GBString
    ''' <summary>
    ''' The period fields are created in New but get no value in Class_Initialize_Renamed.
    ''' </summary>
    Private mvarPeriodStartDate As GBasic.GBDate
    Private mvarPeriodEndDate As GBasic.GBDate
    Private mvarPeriodLabel As GBasic.GBString


    Public Property CompanyCode() As GBasic.GBString
        Get
            CompanyCode = mvarCompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCompanyCode = Value
        End Set
    End Property


    Public Property Ticket() As GBasic.GBString
        Get
            Ticket = mvarTicket
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarTicket = Value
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


    Public Property PriceGroupCode() As GBasic.GBString
        Get
            PriceGroupCode = mvarPriceGroupCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarPriceGroupCode = Value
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


    Public Property Quantity() As Integer
        Get
            Quantity = mvarQuantity
        End Get
        Set(ByVal Value As Integer)
            mvarQuantity = Value
        End Set
    End Property


    Public Property Price() As GBasic.GBDouble
        Get
            Price = mvarPrice
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            mvarPrice = Value
        End Set
    End Property


    Public Property EuroPrice() As GBasic.GBDouble
        Get
            EuroPrice = mvarEuroPrice
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            mvarEuroPrice = Value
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


    Public Property Valid() As Short
        Get
            Valid = mvarValid
        End Get
        Set(ByVal Value As Short)
            mvarValid = Value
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


    Public Property PeriodLabel() As GBasic.GBString
        Get
            PeriodLabel = mvarPeriodLabel
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarPeriodLabel = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns whatever MRSaleHisto.AddNewGRSaleHisto returns. Because GCommit is ByRef, that
    ''' routine may also change the caller's flag.
    ''' </summary>
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean
        AddNew = MRSaleHisto.AddNewGRSaleHisto(Me, GCommit)
    End Function

    ''' <summary>
    ''' Unlike GRPaymentOrderList and GRSOOrderList, amounts here start at 0.0 rather than null, so
    ''' an unset price or amount reads as zero.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()


        mvarCompanyCode.Value = ""
        mvarTicket.Value = ""
        mvarClient.Value = ""
        mvarPriceGroupCode.Value = ""
        mvarLabel.Value = ""
        ' Quantity and Valid are value types and would already be 0, so these lines only make the
        ' defaults explicit.
        mvarQuantity = 0
        mvarPrice.Value = 0.0#
        mvarEuroPrice.Value = 0.0#
        mvarAmount.Value = 0.0#
        mvarEuroAmount.Value = 0.0#
        mvarValid = 0
        ' The six generic columns start empty, so a row that uses fewer columns leaves the others
        ' as empty strings.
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
        ' There is one instance per wrapper field, and a new wrapper field needs a line here
        ' before the initializer uses it.
        mvarTicket = New GBasic.GBString
        mvarClient = New GBasic.GBString
        mvarPriceGroupCode = New GBasic.GBString
        mvarLabel = New GBasic.GBString
        mvarPrice = New GBasic.GBDouble
        mvarEuroPrice = New GBasic.GBDouble
        mvarAmount = New GBasic.GBDouble
        mvarEuroAmount = New GBasic.GBDouble
        mvarCol1 = New GBasic.GBString
        mvarCol2 = New GBasic.GBString
        mvarCol3 = New GBasic.GBString
        mvarCol4 = New GBasic.GBString
        mvarCol5 = New GBasic.GBString
        mvarCol6 = New GBasic.GBString
        mvarPeriodStartDate = New GBasic.GBDate
        mvarPeriodEndDate = New GBasic.GBDate
        mvarPeriodLabel = New GBasic.GBString

        ' Called last because it writes .Value on the wrappers created above.
        Class_Initialize_Renamed()

    End Sub

End Class
