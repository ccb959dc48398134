' Holds one order-line row for a report: order, ticket, quantity, prices, tax rate, price group
' and start of validity. New creates the GBasic wrappers, then Class_Initialize_Renamed empties
' the strings and nulls the amounts, tax rate and date. AddNew passes the row to
' MROrderList.AddNewGRSOOrderList.
Option Strict Off
Option Explicit On
Imports GBasic.GBDeclaration

<System.Runtime.InteropServices.ProgId("GRSOOrderList_NET.GRSOOrderList")> Public Class GRSOOrderList
	
	Private mvarCompanyCode As GBasic.GBString
	''' <summary>
	''' A plain Double rather than a wrapper, so it cannot be null. The initializer does not set it,
	''' so it starts at the Double default of 0.
	''' </summary>
	Private mvarInternalRef As Double 'local copy
	Private mvarOrderCode As GBasic.GBString
	Private mvarTicketCode As GBasic.GBString
	Private mvarTicketLabel As GBasic.GBString
	''' <summary>
	''' As a Short, quantities are limited to -32768 through 32767. It starts at 0 by default
	''' because the initializer does not set it.
	''' </summary>
	Private mvarQuantity As Short
	Private mvarTicketPrice As GBasic.GBDouble
	Private mvarAmount As GBasic.GBDouble
	Private mvarTaxRate As GBasic.GBDouble
	Private mvarPriceGroupCode As GBasic.GBString
	Private mvarStartValidityDate As GBasic.GBDate
	
	Public Property CompanyCode() As GBasic.GBString
		Get
            CompanyCode = mvarCompanyCode
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarCompanyCode = Value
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
	
	
	Public Property OrderCode() As GBasic.GBString
		Get
			OrderCode = mvarOrderCode
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarOrderCode = Value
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
	
	
	Public Property TicketLabel() As GBasic.GBString
		Get
			TicketLabel = mvarTicketLabel
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarTicketLabel = Value
		End Set
	End Property
	
	
	Public Property Quantity() As Short
		Get
			Quantity = mvarQuantity
		End Get
		Set(ByVal Value As Short)
			mvarQuantity = Value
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
	
	
	Public Property Amount() As GBasic.GBDouble
		Get
			Amount = mvarAmount
		End Get
		Set(ByVal Value As GBasic.GBDouble)
			mvarAmount = Value
		End Set
    End Property


    Public Property TaxRate() As GBasic.GBDouble
        Get
            TaxRate = mvarTaxRate
        End Get
        Set(ByVal Value As GBasic.GBDouble)
            mvarTaxRate = Value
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


    Public Property StartValidityDate() As GBasic.GBDate
        Get
            StartValidityDate = mvarStartValidityDate
        End Get
        Set(ByVal Value As GBasic.GBDate)
            mvarStartValidityDate = Value
        End Set
    End Property


    ''' <summary>
    ''' GCommit is ByRef, so MROrderList.AddNewGRSOOrderList may change the caller's flag. Its
    ''' Boolean result is returned unchanged.
    ''' </summary>
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean
        AddNew = MROrderList.AddNewGRSOOrderList(Me, GCommit)
    End Function
	
	Private Sub Class_Initialize_Renamed()


        mvarCompanyCode.Value = ""
        mvarOrderCode.Value = ""
        mvarTicketCode.Value = ""
        mvarTicketLabel.Value = ""
        ' Price, amount and tax rate start null instead of 0.0, so an unset tax rate is not read
        ' as a zero rate.
        mvarTicketPrice.SetNull()
        mvarAmount.SetNull()
        mvarTaxRate.SetNull()
        mvarPriceGroupCode.Value = ""
        mvarStartValidityDate.SetDateTimeNull()

    End Sub
	
	'Class_Initialize_Renamed was renamed from Class_Initialize to avoid
	'a possible conflict with an already existing member in this project.
    Public Sub New()

        MyBase.New()

        'Création des instances des GB
        mvarCompanyCode = New GBasic.GBString
        ' Only the wrapper fields are created here. InternalRef and Quantity are value types that
        ' need no instance.
        mvarOrderCode = New GBasic.GBString
        mvarTicketCode = New GBasic.GBString
        mvarTicketLabel = New GBasic.GBString
        mvarTicketPrice = New GBasic.GBDouble
        mvarAmount = New GBasic.GBDouble
        mvarTaxRate = New GBasic.GBDouble
        mvarPriceGroupCode = New GBasic.GBString
        mvarStartValidityDate = New GBasic.GBDate

        ' Must stay after the creation lines, since it writes to each wrapper.
        Class_Initialize_Renamed()

    End Sub
	
End Class
