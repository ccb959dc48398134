' Carries one record describing an order as properties: codes and labels for company, order,
' client, status, source and cash desk, a SendToHome flag, three address lines with post code,
' town and country label, order, sale, edition, insert and cancel dates, a cancel reason, an
' external reference, a comment and an Amount. The constructor resets every field: text to empty,
' dates through SetDateTimeNull, the flag to False and Amount to 0. Callers then fill the
' properties, and AddNew passes the instance to GGlobal.MROrderList.AddNewGROrderList. Unlike the
' other three classes here, it has no generic columns or period fields.
Option Strict Off
Option Explicit On
''' <summary>
''' No ProgId attribute is applied here, unlike the other three classes, so no explicit COM name is
''' fixed for this type.
''' </summary>
Public Class GROrderList

    Private mvarCompanyCode As New GBasic.GBString
    Public Property CompanyCode() As GBasic.GBString
        Get
            CompanyCode = mvarCompanyCode
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarCompanyCode = vData
        End Set
    End Property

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
    ''' OrderDate, like every GBDate field in this class, is put through SetDateTimeNull at
    ''' construction, so a date never assigned afterwards stays in that state.
    ''' </summary>
    Private mvarOrderDate As New GBasic.GBDate
    Public Property OrderDate() As GBasic.GBDate
        Get
            OrderDate = mvarOrderDate
        End Get
        Set(ByVal vData As GBasic.GBDate)
            mvarOrderDate = vData
        End Set
    End Property

    ''' <summary>
    ''' ClientCode and ClientName are stored separately and nothing here keeps them in step; the
    ''' same holds for each code and label pair below, such as CashdeskCode with CashdeskLabel.
    ''' </summary>
    Private mvarClientCode As New GBasic.GBString
    Public Property ClientCode() As GBasic.GBString
        Get
            ClientCode = mvarClientCode
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarClientCode = vData
        End Set
    End Property

    Private mvarClientName As New GBasic.GBString
    Public Property ClientName() As GBasic.GBString
        Get
            ClientName = mvarClientName
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarClientName = vData
        End Set
    End Property

    ''' <summary>
    ''' Status is held only as text here, while GROrderHisto stores Status as a Byte, and nothing in
    ''' this class converts between the two.
    ''' </summary>
    Private mvarStatusLabel As New GBasic.GBString
    Public Property StatusLabel() As GBasic.GBString
        Get
            StatusLabel = mvarStatusLabel
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarStatusLabel = vData
        End Set
    End Property

    Private mvarSourceLabel As New GBasic.GBString
    Public Property SourceLabel() As GBasic.GBString
        Get
            SourceLabel = mvarSourceLabel
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarSourceLabel = vData
        End Set
    End Property

    Private mvarSaleDate As New GBasic.GBDate
    Public Property SaleDate() As GBasic.GBDate
        Get
            SaleDate = mvarSaleDate
        End Get
        Set(ByVal vData As GBasic.GBDate)
            mvarSaleDate = vData
        End Set
    End Property

    Private mvarCashdeskModelCode As New GBasic.GBString
    Public Property CashdeskModelCode() As GBasic.GBString
        Get
            CashdeskModelCode = mvarCashdeskModelCode
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarCashdeskModelCode = vData
        End Set
    End Property

    Private mvarCashdeskModelLabel As New GBasic.GBString
    Public Property CashdeskModelLabel() As GBasic.GBString
        Get
            CashdeskModelLabel = mvarCashdeskModelLabel
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarCashdeskModelLabel = vData
        End Set
    End Property

    Private mvarCashdeskCode As New GBasic.GBString
    Public Property CashdeskCode() As GBasic.GBString
        Get
            CashdeskCode = mvarCashdeskCode
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarCashdeskCode = vData
        End Set
    End Property

    Private mvarCashdeskLabel As New GBasic.GBString
    Public Property CashdeskLabel() As GBasic.GBString
        Get
            CashdeskLabel = mvarCashdeskLabel
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarCashdeskLabel = vData
        End Set
    End Property

    ''' <summary>
    ''' SendToHome is independent of the address fields, which are stored and reset to empty whether
    ''' it is True or False.
    ''' </summary>
    Private mvarSendToHome As New GBasic.GBBoolean
    Public Property SendToHome() As GBasic.GBBoolean
        Get
            SendToHome = mvarSendToHome
        End Get
        Set(ByVal vData As GBasic.GBBoolean)
            mvarSendToHome = vData
        End Set
    End Property

    ''' <summary>
    ''' The three address lines are separate strings with no length or content checks, so any
    ''' splitting of an address across them is up to the caller.
    ''' </summary>
    Private mvarAddress1 As New GBasic.GBString
    Public Property Address1() As GBasic.GBString
        Get
            Address1 = mvarAddress1
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarAddress1 = vData
        End Set
    End Property

    Private mvarAddress2 As New GBasic.GBString
    Public Property Address2() As GBasic.GBString
        Get
            Address2 = mvarAddress2
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarAddress2 = vData
        End Set
    End Property

    Private mvarAddress3 As New GBasic.GBString
    Public Property Address3() As GBasic.GBString
        Get
            Address3 = mvarAddress3
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarAddress3 = vData
        End Set
    End Property

    Private mvarPostCode As New GBasic.GBString
    Public Property PostCode() As GBasic.GBString
        Get
            PostCode = mvarPostCode
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarPostCode = vData
        End Set
    End Property

    Private mvarTown As New GBasic.GBString
    Public Property Town() As GBasic.GBString
        Get
            Town = mvarTown
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarTown = vData
        End Set
    End Property

    Private mvarCountryLabel As New GBasic.GBString
    Public Property CountryLabel() As GBasic.GBString
        Get
            CountryLabel = mvarCountryLabel
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarCountryLabel = vData
        End Set
    End Property

    Private mvarEditionDate As New GBasic.GBDate
    Public Property EditionDate() As GBasic.GBDate
        Get
            EditionDate = mvarEditionDate
        End Get
        Set(ByVal vData As GBasic.GBDate)
            mvarEditionDate = vData
        End Set
    End Property

    Private mvarInsertDate As New GBasic.GBDate
    Public Property InsertDate() As GBasic.GBDate
        Get
            InsertDate = mvarInsertDate
        End Get
        Set(ByVal vData As GBasic.GBDate)
            mvarInsertDate = vData
        End Set
    End Property

    ''' <summary>
    ''' CancelDate and CancelReasonLabel are set independently, so a record may carry one without
    ''' the other.
    ''' </summary>
    Private mvarCancelDate As New GBasic.GBDate
    Public Property CancelDate() As GBasic.GBDate
        Get
            CancelDate = mvarCancelDate
        End Get
        Set(ByVal vData As GBasic.GBDate)
            mvarCancelDate = vData
        End Set
    End Property

    Private mvarCancelReasonLabel As New GBasic.GBString
    Public Property CancelReasonLabel() As GBasic.GBString
        Get
            CancelReasonLabel = mvarCancelReasonLabel
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarCancelReasonLabel = vData
        End Set
    End Property

    Private mvarExternalRef As New GBasic.GBString
    Public Property ExternalRef() As GBasic.GBString
        Get
            ExternalRef = mvarExternalRef
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarExternalRef = vData
        End Set
    End Property

    Private mvarComment As New GBasic.GBString
    Public Property Comment() As GBasic.GBString
        Get
            Comment = mvarComment
        End Get
        Set(ByVal vData As GBasic.GBString)
            mvarComment = vData
        End Set
    End Property

    ''' <summary>
    ''' Amount is the only numeric value in this record, with no euro counterpart and no quantity or
    ''' price beside it.
    ''' </summary>
    Private mvarAmount As New GBasic.GBDouble
    Public Property Amount() As GBasic.GBDouble
        Get
            Amount = mvarAmount
        End Get
        Set(ByVal vData As GBasic.GBDouble)
            mvarAmount = vData
        End Set
    End Property

    '*** AddNew ***
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean
        ' Me is passed so the callee reads this record as filled; GCommit is ByRef, so the callee
        ' can change the caller's variable, and its Boolean result is returned unchanged.
        AddNew = GGlobal.MROrderList.AddNewGROrderList(Me, GCommit)
    End Function
    '***

    '*** Méthodes inchangées par rapport à Euro 1.0 **************************************************************************************

    '*** Initialize ***
    Private Sub Class_Initialize_Renamed()

        ' All 26 backing fields are reset here in declaration order, and since each assignment
        ' touches a separate wrapper, reordering them changes nothing.
        mvarCompanyCode.Value = ""
        mvarOrderCode.Value = ""
        ' Dates are reset by calling SetDateTimeNull instead of assigning Value, the only resets
        ' in this class that go through a method call.
        mvarOrderDate.SetDateTimeNull()
        mvarClientCode.Value = ""
        mvarClientName.Value = ""
        mvarStatusLabel.Value = ""
        mvarSourceLabel.Value = ""
        mvarSaleDate.SetDateTimeNull()
        mvarCashdeskModelCode.Value = ""
        mvarCashdeskModelLabel.Value = ""
        mvarCashdeskCode.Value = ""
        mvarCashdeskLabel.Value = ""
        mvarSendToHome.Value = False
        mvarAddress1.Value = ""
        mvarAddress2.Value = ""
        mvarAddress3.Value = ""
        mvarPostCode.Value = ""
        mvarTown.Value = ""
        mvarCountryLabel.Value = ""
        mvarEditionDate.SetDateTimeNull()
        mvarInsertDate.SetDateTimeNull()
        mvarCancelDate.SetDateTimeNull()
        mvarCancelReasonLabel.Value = ""
        mvarExternalRef.Value = ""
        mvarComment.Value = ""
        mvarAmount.Value = 0

    End Sub
    '***

    '*************************************************************************************************************************************

    '*** Constructeur *******************************************************************************************************************
    Public Sub New()
        MyBase.New()

        ' Field initializers run right after MyBase.New, so every As New wrapper exists before
        ' this reset touches it.
        Class_Initialize_Renamed()

    End Sub
    '*************************************************************************************************************************************

End Class
