''' <summary>
''' The members of GGData that the accounting part (010) reads: the company settings (table Config),
''' contract customers, calendars, price group kinds and the block and commission contracts.
''' </summary>
Partial Public Class GGData
    Private mConfig As GGDConfig
    Private mCompanyCode As New GBasic.GBString
    Private mConfigBase As GDDataBase

    ''' <summary>The settings of the data base opened by Init, read on first use after it.</summary>
    Public ReadOnly Property GDConfig() As GGDConfig
        Get
            ReadConfig()
            Return mConfig
        End Get
    End Property

    Public ReadOnly Property CompanyCode() As GBasic.GBString
        Get
            ReadConfig()
            Return mCompanyCode
        End Get
    End Property

    Private Sub ReadConfig()
        If mConfigBase Is DataBase Then Return
        mConfigBase = DataBase
        mConfig = New GGDConfig
        mCompanyCode = New GBasic.GBString
        Dim Rows = DataBase.Query("SELECT * FROM Config")
        If Rows.Count = 0 Then Return
        GDDataBase.Fill(Rows(0), mConfig)
        mCompanyCode.Value = CStr(Rows(0)("CompanyCode"))
    End Sub

    Public ReadOnly Property GDCB() As GDCBlock.GGDCBlock
        Get
            Return New GDCBlock.GGDCBlock With {.MDB = MDB, .Connection = DataBase.Connection}
        End Get
    End Property

    Public ReadOnly Property GDCComm() As GDCComm.GGDCComm
        Get
            Return New GDCComm.GGDCComm With {.MDB = MDB, .Connection = DataBase.Connection}
        End Get
    End Property

    Public Function FindContractCustomer(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByRef ContractCustomer As GContractCustomer) As Boolean
        Return FindRow(ContractCustomer, "SELECT * FROM ContractCustomer WHERE CompanyCode=@p0 AND Code=@p1", CompanyCode.Value, Code.Value)
    End Function

    Public Function FindCalendar(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString, ByVal Type As Integer, ByRef Calendar As GCalendar) As Boolean
        Return FindRow(Calendar, "SELECT * FROM Calendar WHERE CompanyCode=@p0 AND Code=@p1 AND Type=@p2", CompanyCode.Value, Code.Value, Type)
    End Function

    ''' <summary>
    ''' The Group_Type code that GroupTicket rows carry for a kind of group.
    ''' </summary>
    Public Function GetGroupTypeCode(ByVal Kind As GDeclaration.EGroupTypeCode) As GBasic.GBString
        Return New GBasic.GBString(Kind.ToString().ToUpper())
    End Function
End Class
