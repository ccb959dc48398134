' Holds one stock record, made up of cash state keys, paper codes, a start and end number, a
' quantity and a quantity not printed, and passes itself to MAccount.AddNewStock to store it. New
' creates the five wrapper objects, and the initializer then empties their values and sets the
' counters to 0. InternalRef is never set here, so it keeps the Double default of 0.
Option Strict Off
Option Explicit On

Imports GBasic
Public Class GStock

    Private mvarCashState_CompanyCode As GBasic.GBString
    Private mvarCashState_InternalRef As GBasic.GBString
    Private mvarPaperCompanyCode As GBasic.GBString
    Private mvarPaperCode As GBasic.GBString
    Private mvarInternalRef As Double
    Private mvarStartNum As Integer
    Private mvarEndNum As Integer
    Private mvarQuantity As Integer
    Private mvarNoPrintedQuantity As Integer

    ''' <summary>
    ''' Result starts True and no fields are checked, so empty codes or zero counts reach
    ''' MAccount.AddNewStock as they are.
    ''' </summary>
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean
        Dim Result As Boolean
        Result = True
        If Result Then
            Result = MAccount.AddNewStock(Me, GCommit)
        End If
        AddNew = Result
    End Function

    Public Property PaperCompanyCode() As GBasic.GBString
        Get
            PaperCompanyCode = mvarPaperCompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarPaperCompanyCode = Value
        End Set
    End Property

    Public Property PaperCode() As GBasic.GBString
        Get
            PaperCode = mvarPaperCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarPaperCode = Value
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

    Public Property StartNum() As Integer
        Get
            StartNum = mvarStartNum
        End Get
        Set(ByVal Value As Integer)
            mvarStartNum = Value
        End Set
    End Property

    Public Property EndNum() As Integer
        Get
            EndNum = mvarEndNum
        End Get
        Set(ByVal Value As Integer)
            mvarEndNum = Value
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

    Public Property NoPrintedQuantity() As Integer
        Get
            NoPrintedQuantity = mvarNoPrintedQuantity
        End Get
        Set(ByVal Value As Integer)
            mvarNoPrintedQuantity = Value
        End Set
    End Property

    Public Property CashState_InternalRef() As GBasic.GBString
        Get
            CashState_InternalRef = mvarCashState_InternalRef
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCashState_InternalRef = Value
        End Set
    End Property

    Public Property CashState_CompanyCode() As GBasic.GBString
        Get
            CashState_CompanyCode = mvarCashState_CompanyCode
        End Get
        Set(ByVal Value As GBasic.GBString)
            mvarCashState_CompanyCode = Value
        End Set
    End Property

    Private mvarNPPQRemark As GBasic.GBString
    Public Property NPPQRemark() As GBasic.GBString
        Get
            Return mvarNPPQRemark
        End Get
        Set(ByVal value As GBasic.GBString)
            ' Stores the passed object itself in place of the one created in New, like the other
            ' wrapper setters in this class.
            mvarNPPQRemark = value
        End Set
    End Property

    ''' <summary>
    ''' Writes through the property getters, so it depends on New having already created each
    ''' wrapper object. StartNum, EndNum and the quantities are reset to 0.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        CashState_CompanyCode.Value = ""
        CashState_InternalRef.Value = ""
        PaperCompanyCode.Value = ""
        PaperCode.Value = ""
        StartNum = 0
        EndNum = 0
        Quantity = 0
        NoPrintedQuantity = 0
        NPPQRemark.Value = ""
    End Sub

    ''' <summary>
    ''' The wrapper objects must exist before the initializer sets their Value through the
    ''' properties, so the initializer is called last.
    ''' </summary>
    Public Sub New()
        mvarCashState_CompanyCode = New GBasic.GBString
        mvarCashState_InternalRef = New GBasic.GBString
        mvarPaperCompanyCode = New GBasic.GBString
        mvarPaperCode = New GBasic.GBString
        mvarNPPQRemark = New GBasic.GBString
        Class_Initialize_Renamed()
    End Sub
End Class
