' Holds one client record as GBString values plus one GBBoolean and hands it to MRClient for
' insertion. Each property reads or replaces one private field. AddNew passes the whole object, so
' the insert code reads these properties. The setters do no checking and store whatever value they
' are given, including Nothing.
Imports GBasic

Class GRClient

    ''' <summary>
    ''' Every field is created with New, so a freshly constructed client returns an instance from
    ''' each getter before any setter runs.
    ''' </summary>
    Private mvarCompanyCode As New GBString
    Private mvarCode As New GBString
    Private mvarName As New GBString
    Private mvarSurname As New GBString
    Private mvarAdress1 As New GBString
    Private mvarAdress2 As New GBString
    Private mvarAdress3 As New GBString
    Private mvarAdress4 As New GBString
    Private mvarPostCode As New GBString
    Private mvarTown As New GBString
    Private mvarContractCustomer_CompanyCode As New GBString
    Private mvarContractCustomer_Code As New GBString
    Private mvarClientType As New GBString
    Private mvarCountry_ListCode As New GBString
    Private mvarCExternalRef As New GBString
    ''' <summary>
    ''' NPAI is the only field held as a GBBoolean; all the others are GBString.
    ''' </summary>
    Private mvarNPAI As New GBBoolean
    '##ModelId=3B7804810327
    Public Property CompanyCode() As GBString
        Get
            CompanyCode = mvarCompanyCode
        End Get
        Set(ByVal Value As GBString)
            mvarCompanyCode = Value
        End Set
    End Property
    '##ModelId=3B7804810331
    Public Property Code() As GBString
        Get
            Code = mvarCode
        End Get
        Set(ByVal Value As GBString)
            mvarCode = Value
        End Set
    End Property
    '##ModelId=3B78048103D2
    Public Property Name() As GBString
        Get
            Name = mvarName
        End Get
        Set(ByVal Value As GBString)
            mvarName = Value
        End Set
    End Property
    '##ModelId=3B78048103D4
    Public Property Surname() As GBString
        Get
            Surname = mvarSurname
        End Get
        Set(ByVal Value As GBString)
            mvarSurname = Value
        End Set
    End Property
    '##ModelId=3B78048103D6
    Public Property Address1() As GBString
        Get
            ' The Address properties read and write fields spelled mvarAdress; a rename must keep
            ' each property and its field paired.
            Address1 = mvarAdress1
        End Get
        Set(ByVal Value As GBString)
            mvarAdress1 = Value
        End Set
    End Property
    '##ModelId=3B78049B031C
    Public Property Address2() As GBString
        Get
            Address2 = mvarAdress2
        End Get
        Set(ByVal Value As GBString)
            mvarAdress2 = Value
        End Set
    End Property
    '##ModelId=3B8D0F250112
    Public Property Address3() As GBString
        Get
            Address3 = mvarAdress3
        End Get
        Set(ByVal Value As GBString)
            mvarAdress3 = Value
        End Set
    End Property
    '##ModelId=3B8D0F30015E
    Public Property Address4() As GBString
        Get
            Address4 = mvarAdress4
        End Get
        Set(ByVal Value As GBString)
            mvarAdress4 = Value
        End Set
    End Property
    '##ModelId=3B7804810347
    Public Property PostCode() As GBString
        Get
            PostCode = mvarPostCode
        End Get
        Set(ByVal Value As GBString)
            mvarPostCode = Value
        End Set
    End Property
    '##ModelId=3B78048103E4
    Public Property Town() As GBString
        Get
            Town = mvarTown
        End Get
        Set(ByVal Value As GBString)
            mvarTown = Value
        End Set
    End Property
    '##ModelId=3B8D0F3C0035
    Public Property ContractCustomer_CompanyCode() As GBString
        Get
            ContractCustomer_CompanyCode = mvarContractCustomer_CompanyCode
        End Get
        Set(ByVal Value As GBString)
            mvarContractCustomer_CompanyCode = Value
        End Set
    End Property
    '##ModelId=3B8D0F3D035A
    Public Property ContractCustomer_Code() As GBString
        Get
            ContractCustomer_Code = mvarContractCustomer_Code
        End Get
        Set(ByVal Value As GBString)
            mvarContractCustomer_Code = Value
        End Set
    End Property
    '##ModelId=3B8D0F3F020F
    Public Property ClientType() As GBString
        Get
            ClientType = mvarClientType
        End Get
        Set(ByVal Value As GBString)
            mvarClientType = Value
        End Set
    End Property
    '##ModelId=3B8D0F410186
    Public Property Country_ListCode() As GBString
        Get
            Country_ListCode = mvarCountry_ListCode
        End Get
        Set(ByVal Value As GBString)
            mvarCountry_ListCode = Value
        End Set
    End Property
    '##ModelId=3B8D0F440196
    Public Property CExternalRef() As GBString
        Get
            CExternalRef = mvarCExternalRef
        End Get
        Set(ByVal Value As GBString)
            mvarCExternalRef = Value
        End Set
    End Property
    '##ModelId=3B8D0F4602D6
    Public Property NPAI() As GBBoolean
        Get
            NPAI = mvarNPAI
        End Get
        Set(ByVal Value As GBBoolean)
            mvarNPAI = Value
        End Set
    End Property
    '##ModelId=3B780487016C
    Public Function AddNew(ByRef GCommit As Boolean) As Boolean
        AddNew = MRClient.AddNewGRClient(Me, GCommit)
    End Function
End Class
