''' <summary>
''' Holds the settings row of the Config table and derives the endpoints of the remote web services
''' from it. Find reads the first row into a new instance. Update writes every field back and, only
''' on success, hands this instance to GDataProxy._config. The URL properties are computed on each
''' read from BaseServiceURL, so changing that field changes every endpoint at once.
''' SalesChannelName and IsProPOS both depend on whether WorkingClient is blank.
''' </summary>
Public Class GCConfig
    Public ShortName As String
    Public UserName As String
    Public Password As String
    Public BaseServiceURL As String
    Public EncodingMode As GSDControl.GAccessControl.EncodingModeEnum
    Public PointOfSaleName As String
    Public WorkingClient As String
    Public UseOCC As Boolean

    ''' <summary>
    ''' A WorkingClient of only whitespace counts as blank, so a value of "  " falls back to
    ''' ShortName.
    ''' </summary>
    Public ReadOnly Property SalesChannelName As String
        Get
            If Not String.IsNullOrWhiteSpace(WorkingClient) Then
                Return WorkingClient
            Else
                Return ShortName
            End If
        End Get
    End Property

    ''' <summary>
    ''' True exactly when SalesChannelName returns WorkingClient rather than ShortName.
    ''' </summary>
    Public ReadOnly Property IsProPOS As Boolean
        Get
            Return (Not String.IsNullOrWhiteSpace(WorkingClient))
        End Get
    End Property

    Public ReadOnly Property InventoryServiceURL() As String
        Get
            Return GetServiceUrl("sc/v16/services/DTAInventoryServiceInterfacePort")
        End Get
    End Property

    Public ReadOnly Property SalesServiceURL() As String
        Get
            Return GetServiceUrl("sc/v16/services/DTASalesServiceInterfacePort")
        End Get
    End Property

    Public ReadOnly Property ContactServiceURL() As String
        Get
            Return GetServiceUrl("sc/v16/services/DTAContactServiceInterfacePort")
        End Get
    End Property

    Public ReadOnly Property PermissionServiceURL() As String
        Get
            Return GetServiceUrl("sc/v16/services/DTAPermissionServiceInterfacePort")
        End Get
    End Property
    Public ReadOnly Property SalesMessageServiceURL() As String
        Get
            Return GetServiceUrl("salesmessage/v1/services/DTASalesMessageServiceInterfacePort")
        End Get
    End Property
    Public ReadOnly Property SalesConfigurationServiceURL() As String
        Get
            Return GetServiceUrl("salescfg/v1/services/DTASalesConfigurationServiceInterfacePort")
        End Get
    End Property
    Public ReadOnly Property PaymentConfigurationServiceURL() As String
        Get
            Return GetServiceUrl("payment/v1/services/DTAPaymentConfigurationServiceInterfacePort")
        End Get
    End Property
    ''' <summary>
    ''' All trailing slashes are trimmed from the base before joining. A base ending in one or
    ''' several "/" therefore still yields a single separator before "webservice/" and the service
    ''' path.
    ''' </summary>
    Private Function GetServiceUrl(serviceUrl As String) As String
        Return String.Concat(BaseServiceURL.TrimEnd("/"c), "/webservice/", serviceUrl)
    End Function

    Public Function Update() As Boolean
        Dim MyRequest As String
        Dim GoodTransaction As Boolean

        ' The statement has no WHERE clause, so it rewrites every row of Config, while Find reads
        ' only the first.
        MyRequest = "UPDATE Config Set ShortName=" & GBasic.GBString.VBtoSQL(ShortName)
        MyRequest += ", UserName = " & GBasic.GBString.VBtoSQL(UserName)
        MyRequest += ", Password = " & GBasic.GBString.VBtoSQL(Password)
        MyRequest += ", BaseServiceURL = " & GBasic.GBString.VBtoSQL(BaseServiceURL)
        ' The enum is written as its integer value, and Find casts that integer back to
        ' EncodingModeEnum.
        MyRequest += ", EncodingMode = " & (CType(EncodingMode, Integer)).ToString
        MyRequest += ", PointOfSaleName = " & GBasic.GBString.VBtoSQL(PointOfSaleName)
        MyRequest += ", WorkingClient = " & GBasic.GBString.VBtoSQL(WorkingClient)
        MyRequest += ", UseOCC = " & GBasic.GBBoolean.VBtoSQL(UseOCC, GGlobal.MDB.BaseType)


        ' If BeginTransaction fails the query is skipped, yet EndTransaction still runs with
        ' False.
        GoodTransaction = GGlobal.MDB.BeginTransaction
        If GoodTransaction Then
            GoodTransaction = GGlobal.MDB.ExecuteQuery(MyRequest)
        End If
        GGlobal.MDB.EndTransaction(GoodTransaction)

        ' The cached instance is replaced only after a successful write, so a failed update leaves
        ' GDataProxy._config untouched.
        If GoodTransaction Then GDataProxy._config = Me

        Return GoodTransaction
    End Function

    Friend Shared Function Find() As GCConfig
        Dim MyResult As GBasic.GMDBResultSet = Nothing
        Dim ResultConfig As GCConfig
        Dim SQL As String = "Select * FROM Config"

        ' A failed query returns Nothing without recording an error here, while an empty table
        ' records a fatal error first.
        If Not GGlobal.MDB.ExecuteQueryWithResultNoNbr(SQL, MyResult) Then
            Return Nothing
        Else
            If MyResult.EOF Then
                GGlobal.GB.Error.InitWithString("Table Config Not found In DALTALIN", GBasic.GDeclaration.EErrorLevel.elFatalError, "GCConfig", System.Reflection.MethodBase.GetCurrentMethod().Name)
                Return Nothing
            End If

            ResultConfig = New GCConfig
            ResultConfig.ShortName = GBasic.GBString.ConvertFromSQL(MyResult.rdoColumns.Item("ShortName").Value)
            ResultConfig.UserName = GBasic.GBString.ConvertFromSQL(MyResult.rdoColumns.Item("UserName").Value)
            ResultConfig.Password = GBasic.GBString.ConvertFromSQL(MyResult.rdoColumns.Item("Password").Value)
            ResultConfig.BaseServiceURL = GBasic.GBString.ConvertFromSQL(MyResult.rdoColumns.Item("BaseServiceURL").Value)
            ResultConfig.EncodingMode = CType(MyResult.rdoColumns.Item("EncodingMode").Value, GSDControl.GAccessControl.EncodingModeEnum)
            ResultConfig.PointOfSaleName = GBasic.GBString.ConvertFromSQL(MyResult.rdoColumns.Item("PointOfSaleName").Value)
            ResultConfig.WorkingClient = GBasic.GBString.ConvertFromSQL(MyResult.rdoColumns.Item("WorkingClient").Value)
            ' UseOCC takes the raw column value through an implicit conversion, unlike the string
            ' columns, which pass through ConvertFromSQL.
            ResultConfig.UseOCC = MyResult.rdoColumns.Item("UseOCC").Value

            Return ResultConfig
        End If

    End Function
End Class
