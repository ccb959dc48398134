' Holds one paper record: paper company and code, a start and end number, a quantity and the cash
' state it belongs to. It is saved only through AddNew, which hands the whole object to
' GGlobal.MAccount with no local checks.
Option Strict Off
Option Explicit On

Public Class GPaperManagement
    Private mvarCashState_CompanyCode As New GBasic.GBString 'local copy
    Private mvarCashState_InternalRef As New GBasic.GBString 'local copy

    Private mvarPaperCompanyCode As New GBasic.GBString 'local copy
    Private mvarPaperCode As New GBasic.GBString 'local copy
    Private mvarInternalRef As Double 'local copy
    Private mvarStartNum As Integer 'local copy
    Private mvarEndNum As Integer 'local copy
    ''' <summary>
    ''' Stored as given. This class never derives it from StartNum and EndNum; for a range of 101 to
    ''' 150, Quantity stays 0 unless a caller sets it.
    ''' </summary>
    Private mvarQuantity As Integer
    ''' <summary>
    ''' GChecked is True when the If is tested, so AddNewPaperManagement is always called and its
    ''' result is returned.
    ''' </summary>
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean
        Dim GChecked As Boolean

        GChecked = True

        If GChecked Then
            GChecked = GGlobal.MAccount.AddNewPaperManagement(Me, GCommit)
        End If
        AddNew = GChecked
    End Function
    Public Property PaperCompanyCode() As GBasic.GBString
        Get
            PaperCompanyCode = mvarPaperCompanyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarPaperCompanyCode = value
        End Set
    End Property

    Public Property PaperCode() As GBasic.GBString
        Get
            PaperCode = mvarPaperCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarPaperCode = value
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

    Public Property StartNum() As Integer
        Get
            StartNum = mvarStartNum
        End Get
        Set(ByVal value As Integer)
            mvarStartNum = value
        End Set
    End Property

    Public Property EndNum() As Integer
        Get
            EndNum = mvarEndNum
        End Get
        Set(ByVal value As Integer)
            mvarEndNum = value
        End Set
    End Property

    Public Property Quantity() As Integer
        Get
            Quantity = mvarQuantity
        End Get
        Set(ByVal value As Integer)
            mvarQuantity = value
        End Set
    End Property

    Public Property CashState_InternalRef() As GBasic.GBString
        Get
            CashState_InternalRef = mvarCashState_InternalRef
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarCashState_InternalRef = value
        End Set
    End Property

    Public Property CashState_CompanyCode() As GBasic.GBString
        Get
            CashState_CompanyCode = mvarCashState_CompanyCode
        End Get
        Set(ByVal value As GBasic.GBString)
            mvarCashState_CompanyCode = value
        End Set
    End Property

    ''' <summary>
    ''' Writes .Value through the property getters, which return the field objects themselves, so
    ''' the fields change. InternalRef is not reset and keeps the Double default of 0.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        CashState_CompanyCode.Value = ""
        CashState_InternalRef.Value = ""
        PaperCompanyCode.Value = ""
        PaperCode.Value = ""
        StartNum = 0
        EndNum = 0
        Quantity = 0
    End Sub
    Public Sub New()
        Class_Initialize_Renamed()
    End Sub

End Class
