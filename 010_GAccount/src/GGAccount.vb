' Connects the account module to its database and exposes cash-state, invoicing,
' validation-journal and locking operations on it. Init runs once per process: it initialises the
' GBasic, GData and GGCLient globals, reads GAccount.ini into the shared Config, loads the message
' file into MMessage and then calls InitDB. InitDB registers a DSN and opens MDB for an Access or
' SQL Server database. Most other methods forward to the MAccount, MValidationJournal or MDB
' objects that the constructor stores in the GGlobal module, so every instance works on the same
' state. The validation methods build journal rows, delete the existing rows for the same period
' and add the new ones.
Imports GBasic
Imports GGCLient
Imports GBasic.GDeclaration

Public Class GGAccount
    Implements GBasic.IDatabaseConfigurator

    ''' <summary>
    ''' Copied from the GBasic global's Error inside Init, so it stays Nothing until Init has run.
    ''' </summary>
    Public [Error] As GBasic.GError
    ''' <summary>
    ''' Set only by InitDB, to the ini base name followed by the company code; ConnectDB, GetDSN and
    ''' the error message in InitDB read it through DSN.
    ''' </summary>
    Private _DSN As String
    ''' <summary>
    ''' Created empty in the constructor; the validation methods read GAI.ConnectingUser from the
    ''' module instead of this field.
    ''' </summary>
    Public ConnectingUser As GData.GCashier
    Public ReadOnly Property BaseType() As GBasic.GDeclaration.EDBDriverType
        Get
            ' With no MDB, Return Nothing yields the enum's default value rather than a null.
            If Not (MDB Is Nothing) Then
                Return MDB.BaseType
            Else
                Return Nothing
            End If
        End Get
    End Property
    Public ReadOnly Property DSN() As String
        Get
            DSN = _DSN
        End Get
    End Property

    Public Function MakeQueryUnicode(ByVal query As String) As String
        ' When MDB is Nothing the query comes back unchanged, so callers get a usable string
        ' before any connection exists.
        If Not MDB Is Nothing Then
            MakeQueryUnicode = MDB.MakeQueryUnicode(query)
        Else
            MakeQueryUnicode = query
        End If
    End Function

    Public Function ConnectDB() As Boolean
        ' A fresh GMDB replaces the shared one and opens the DSN that InitDB stored, so InitDB
        ' must have run first for DSN to hold a name.
        MDB = New GMDB
        ConnectDB = MDB.Init(DSN)
    End Function

    Public Sub DisconnectDB()
        ' The GGCLient connection is closed before the local database, and MDB is cleared
        ' afterwards so the Nothing checks in BaseType and MakeQueryUnicode treat it as closed;
        ' the other MDB wrappers need ConnectDB again.
        GGCLientGGCGlobal_definst.GGC.DisconnectDB()
        If Not (MDB Is Nothing) Then MDB.Dispose()
        MDB = Nothing
    End Sub

    Public ReadOnly Property JobType() As GBasic.GDeclaration.EDBJob Implements GBasic.IDatabaseConfigurator.JobType
        Get
        End Get
    End Property

    Public Function GetDSN(ByVal CompanyCode As String) As GBasic.GDsn Implements GBasic.IDatabaseConfigurator.GetDSN
        ' After InitDB the stored DSN wins; otherwise the name is rebuilt from GAccount.ini with a
        ' default of GAccount. For example, no key and company 01 give GAccount01.
        Dim DSNName As String = Me.DSN
        If String.IsNullOrEmpty(DSNName) Then
            Dim cfg As GBasic.GConfig = New GBasic.GConfig
            cfg.Init(GBasicGBGlobal_definst.GB.GPath & "\INI\GAccount.ini")
            cfg.ReadString("Database", "GAccount", "GAccount", DSNName, False)
            DSNName = Me.GetDSNName(DSNName, CompanyCode)
        End If

        Return GBasic.GDsn.GetDSN(DSNName)
    End Function

    Public ReadOnly Property DataTransfertScriptName() As String Implements GBasic.IDatabaseConfigurator.DataTransfertScriptName
        Get
            Return "CGAccount.G7"
        End Get
    End Property

    ''' <summary>
    ''' InitDB resolves this name with GSQLServer.GetScriptPath when it has to create the SQL Server
    ''' database.
    ''' </summary>
    Public ReadOnly Property ScriptName() As String Implements GBasic.IDatabaseConfigurator.ScriptName
        Get
            Return "CGAccount.JPA"
        End Get
    End Property

    Public ReadOnly Property SQLServerDBName(ByVal CompanyCode As String) As String Implements GBasic.IDatabaseConfigurator.SQLServerDBName
        Get
            ' For company 01 the current season gives GAccount01, and another active season S2
            ' gives GAccount01_S2.
            If GBasicGBGlobal_definst.GB.IsSeasonCurrent Then
                Return "GAccount" & CompanyCode
            Else
                ' 12/2007 Ajout de la saison dans le nom de la database
                Return "GAccount" & CompanyCode & "_" & GBasicGBGlobal_definst.GB.ActiveSeasonCode
            End If
        End Get
    End Property

    Public ReadOnly Property SQLServerFileName(ByVal CompanyCode As String, ByVal SeasonCode As String) As String Implements GBasic.IDatabaseConfigurator.SQLServerFileName
        Get
            ' Always carries the season suffix, so for the current season InitDB creates database
            ' GAccount01 stored under the file name GAccount01_ followed by the active season
            ' code.
            Return "GAccount" & CompanyCode & "_" & SeasonCode
        End Get
    End Property

    Public ReadOnly Property HasPhotoPath() As Boolean Implements GBasic.IDatabaseConfigurator.HasPhotoPath
        Get
            Return False
        End Get
    End Property

    Public Property PhotoPath() As String Implements GBasic.IDatabaseConfigurator.PhotoPath
        Get
            Return Nothing
        End Get
        Set(ByVal Value As String)
        End Set
    End Property

    ''' <summary>
    ''' Returns True at once when InitOK is already set. Otherwise each step runs only if the ones
    ''' before it succeeded, and a failing step is passed to GB.ErrorInitMessage with this class and
    ''' method name.
    ''' </summary>
    Public Function Init(ByRef CompanyCode As GBasic.GBString) As Boolean
        Dim MessageName As String = ""

        Dim DSNObj As New GBasic.GDsn
        Dim ValueReturn As New GBasic.GBString
        Dim ok As Boolean = True

        If InitOK = False Then
            '-> Initialise les classes
            ok = GBasicGBGlobal_definst.GB.Init(True)

            ' Copied after GB.Init whatever its outcome, so callers can inspect Error when Init
            ' returns False.
            [Error] = GBasicGBGlobal_definst.GB.Error

            If ok Then ok = GDataGDGlobal_definst.GD.Init()

            If ok Then ok = GGCLientGGCGlobal_definst.GGC.Init()

            ' The GGCLient connection is required: even when every Init call succeeded, ok turns
            ' False if GGCLient is not connected.
            ok = ok And GGCLientGGCGlobal_definst.GGC.IsConnected
            ' CConfig.Find for the company runs whenever GGCLient reports a connection,
            ' independent of ok.
            If GGCLientGGCGlobal_definst.GGC.IsConnected = True Then
                GGCLientGGCGlobal_definst.GGC.CConfig.Find(CompanyCode)

            End If

            'Initialise le fichier GAccount.ini
            If ok Then Config.Init(GBasicGBGlobal_definst.GB.GPath & "\INI\GAccount.ini")

            ' Initialise les messages
            If ok Then
                ' The message file name comes from [Database] Message with an empty default; a
                ' False from ReadString is reported as a missing ini entry.
                ok = Config.ReadString("Database", "Message", "", MessageName)
                If ok = False Then
                    GBasicGBGlobal_definst.GB.ErrorInitMessage(GBasic.GGBasic.MessageForInit(GBasic.GGBasic.EInitMessages.MsgNotFoundIni) & " " & "GAccount.ini", GetType(GGAccount).Name, System.Reflection.MethodInfo.GetCurrentMethod.Name)
                End If
            End If


            If ok Then
                ' The message file is looked up under G7Path, whereas GAccount.ini is read from
                ' GPath.
                ok = MMessage.Init(GBasicGBGlobal_definst.GB.G7Path & "\" & MessageName)
                If ok = False Then
                    GBasicGBGlobal_definst.GB.ErrorInitMessage(GBasic.GGBasic.MessageForInit(GBasic.GGBasic.EInitMessages.MsgNotInitialized) & " " & "GAccount", GetType(GGAccount).Name, System.Reflection.MethodInfo.GetCurrentMethod.Name)
                End If
            End If

            'Initialise la base de données
            If ok Then ok = InitDB(CompanyCode)

            ' InitOK is set only when the steps above succeeded, so a later call to Init
            ' skips all setup and returns True, even for another company code.
            InitOK = ok
        End If

        Init = ok
    End Function

    ''' <summary>
    ''' Reads the base name, driver type and server from the [Database] section of the shared
    ''' Config, so Init must have loaded GAccount.ini first. If any read fails, the result InitDB is
    ''' never assigned and the function returns False.
    ''' </summary>
    Public Function InitDB(ByRef CompanyCode As GBasic.GBString) As Boolean
        Dim ok As Boolean = True
        Dim BaseName As String = ""
        Dim Server As String = ""
        Dim DriverType As String = ""

        ok = Config.ReadString("Database", "GAccount", "", BaseName)

        ' Defaults are ACCESS for DriverType and (local) for Server when the keys are absent.
        If ok Then ok = Config.ReadString("Database", "DriverType", "ACCESS", DriverType)

        If ok Then ok = Config.ReadString("Database", "Server", "(local)", Server)

        If ok = False Then
            GBasicGBGlobal_definst.GB.ErrorInitMessage(GBasic.GGBasic.MessageForInit(GBasic.GGBasic.EInitMessages.MsgNotFoundIni) & " " & "GAccount.ini", GetType(GGAccount).Name, System.Reflection.MethodInfo.GetCurrentMethod.Name)
        Else
            ' For example, base name GAccount and company 01 give the DSN GAccount01.
            Me._DSN = GetDSNName(BaseName, CompanyCode.Value)
            ' Upper-casing lets ini values such as sql or Access match the cases below. Any value
            ' other than ACCESS or SQL matches no case, so ok stays True while no DSN is saved and
            ' MDB is not opened.
            DriverType = DriverType.ToUpper

            Select Case DriverType
                Case "ACCESS"
                    Dim BasePath As String = GBasicGBGlobal_definst.GB.GPath & "\DB\" & CompanyCode.Value & "\GAccount.mdb"
                    Dim BaseModelPath As String = GBasicGBGlobal_definst.GB.G7Path & "\ModelDB\GAccount.mdb"

                    Dim DSNObj As New GBasic.GDsn
                    ' The DSN is registered and saved before the file is checked, so it points at
                    ' the company mdb even when that file is only copied in just below.
                    DSNObj.InitAccess(Me.DSN, BasePath)
                    DSNObj.Save()

                    ' A missing company database is created by making the company folder and
                    ' copying the model mdb there, with overwriting allowed.
                    If System.IO.File.Exists(BasePath) = False Then
                        GBasicGBGlobal_definst.GB.MakeDirectory(GBasicGBGlobal_definst.GB.GPath & "\DB\" & CompanyCode.Value)
                        ok = GBasicGBGlobal_definst.GB.CopyFile(BaseModelPath, BasePath, True)
                    End If

                    If ok Then ok = MDB.Init(Me.DSN)
                Case "SQL"

                    Dim DSNObj As New GBasic.GDsn
                    ' The SQL DSN combines the server from the ini with the season-dependent
                    ' database name from SQLServerDBName.
                    DSNObj.InitSQLServer(Me.DSN, Server, Me.SQLServerDBName(CompanyCode.Value))
                    DSNObj.Save()
                    If ok Then ok = MDB.Init(Me.DSN)

                    ' A failed first open leads to creating the database from the ScriptName
                    ' script with the GB user name and password, then opening it again.
                    If ok = False Then
                        Dim SQLS As New GBasic.GSQLServer
                        ok = SQLS.Connect(Server, GBasicGBGlobal_definst.GB.UserName, GBasicGBGlobal_definst.GB.Password)

                        If ok Then ok = SQLS.CreateDatabase(Me.SQLServerDBName(CompanyCode.Value), GBasic.GSQLServer.GetScriptPath(Me.ScriptName), Me.SQLServerFileName(CompanyCode.Value, GBasicGBGlobal_definst.GB.ActiveSeasonCode))
                        ' Disconnect runs even when Connect or CreateDatabase failed.
                        SQLS.Disconnect()

                        ' ok is overwritten by this second open, so the result reflects whether
                        ' the database opens now rather than whether the creation succeeded.
                        ok = MDB.Init(Me.DSN)

                        'Maj date version serveur après création db
                        If ok Then
                            Dim sVersionNumber As String = String.Empty
                            ' VersionDate is the current time, converted by DateVBtoSQL for
                            ' MDB.BaseType so the literal matches the open driver.
                            Dim dVersionDate As New GBasic.GBDate(Now)

                            ' The version number comes from the Version key of the [Ixnorel]
                            ' section of GAccount.ini, with an empty default.
                            If ok Then ok = Config.ReadString("Ixnorel", "Version", "", sVersionNumber)
                            ' The version is stamped only right after the database is created.
                            ' Quotes are doubled for the SQL literal, and with no WHERE clause
                            ' every row of Ixnorel is updated.
                            If ok Then ok = MDB.ExecuteQuery("UPDATE Ixnorel SET VersionNumber='" & sVersionNumber.Replace("'", "''") & "', VersionDate=" & dVersionDate.DateVBtoSQL(MDB.BaseType))
                        End If
                    End If
            End Select

            If ok = False Then
                ' The DSN name is appended to the message to show which data source failed.
                GBasicGBGlobal_definst.GB.ErrorInitMessage(GBasic.GGBasic.MessageForInit(GBasic.GGBasic.EInitMessages.MsgNotFoundDB) & " [DSN=" & Me.DSN & "]", GetType(GGAccount).Name, System.Reflection.MethodInfo.GetCurrentMethod.Name)

            End If

            InitDB = ok
        End If
    End Function

    ''' <summary>
    ''' Writes the keys that InitDB reads back: ACCESS clears Server, SQL stores the given server.
    ''' The second assignment replaces the first, so the result is that of the Server write only,
    ''' and any other BaseType writes nothing and returns False.
    ''' </summary>
    Public Function WriteDriverTypeInConfig(ByRef BaseType As EDBDriverType, ByRef Server As String) As Boolean

        Select Case BaseType
            Case EDBDriverType.ACCESSDriver
                WriteDriverTypeInConfig = Config.WriteString("Database", "DriverType", "ACCESS")

                WriteDriverTypeInConfig = Config.WriteString("Database", "Server", "")
            Case EDBDriverType.SQLServerDriver
                WriteDriverTypeInConfig = Config.WriteString("Database", "DriverType", "SQL")
                WriteDriverTypeInConfig = Config.WriteString("Database", "Server", Server)
        End Select
    End Function

    'Valide les journées
    Public Function ValidateDay(ByVal CompanyCode As GBasic.GBString, ByVal Day As GBasic.GBDate) As Boolean
        ' All cash states of the day are read before the transaction starts. Each is then flagged
        ' Validated and updated, the day's journal rows are replaced, and EndTransaction receives
        ' the final ok.
        Dim csFilter As New GCashState
        Dim cashStateList As New List(Of GCashState)
        Dim ok As Boolean

        ok = FindFirstCashState(CompanyCode, Day, csFilter)
        While ok
            cashStateList.Add(csFilter)
            ' A new object per iteration keeps each list entry distinct; reusing csFilter would
            ' leave every entry pointing at the same object, overwritten by FindNextCashState.
            csFilter = New GCashState
            ok = FindNextCashState(CompanyCode, Day, csFilter)
        End While

        ' The ok from BeginTransaction gates every update, so if the transaction cannot start no
        ' cash state is written, yet EndTransaction is still called with False.
        ok = BeginTransaction()

        For Each cs As GCashState In cashStateList
            ' OR keeps the other status bits, and a state that is already validated keeps the same
            ' value.
            cs.Status = cs.Status Or GSale.GDeclaration.ECashStateStatus.Validated
            ' After the first failed update, the remaining states are flagged in memory but not
            ' written.
            If ok Then ok = cs.Update(False)
        Next

        If ok Then
            Dim validationJournalList As New List(Of GValidationJournal)
            ' Uses the connecting user of the module-wide GAI instance, not this instance's
            ' ConnectingUser.
            ok = MValidationJournal.CreateDayValidationJournalRows(GAI.ConnectingUser, Day.Value, validationJournalList)

            If (ok AndAlso Not validationJournalList Is Nothing) Then
                If validationJournalList.Count > 0 Then
                    ' Existing Day rows for the first created row's period are deleted before
                    ' adding, so rerunning a day's validation does not leave the earlier rows
                    ' beside the new ones.
                    ok = MValidationJournal.DeleteValidationJournalRows(CompanyCode, GDeclaration.EValidationJournalType.Day, New GBasic.GBTimePeriod(validationJournalList.Item(0).StartDate, validationJournalList.Item(0).EndDate), False)
                End If
            End If

            ' False is passed here, as for the cash-state updates above, while month and season
            ' validation pass True.
            If ok Then ok = MValidationJournal.AddNewValidationJournalRows(validationJournalList, False)
        End If

        ' Called on every path, with ok deciding the outcome handed to MDB.
        EndTransaction(ok)
        Return ok
    End Function

    'Valide les mois
    Public Function ValidateMonth(ByVal CompanyCode As GBasic.GBString, ByVal DayInMonth As GBasic.GBDate) As Boolean
        ' Runs without a transaction and without touching cash states; Month rows for the first
        ' created row's period are deleted and the new rows are added with True.
        Dim ok As Boolean
        Dim validationJournalList As New List(Of GValidationJournal)

        ok = MValidationJournal.CreateMonthValidationJournalRows(GAI.ConnectingUser, DayInMonth.Value, validationJournalList)

        If (ok AndAlso Not validationJournalList Is Nothing) Then
            ' When the list is empty nothing is deleted, and AddNewValidationJournalRows still
            ' receives the empty list.
            If validationJournalList.Count > 0 Then
                ok = MValidationJournal.DeleteValidationJournalRows(CompanyCode, GDeclaration.EValidationJournalType.Month, New GBasic.GBTimePeriod(validationJournalList.Item(0).StartDate, validationJournalList.Item(0).EndDate), False)
            End If
        End If

        If ok Then ok = MValidationJournal.AddNewValidationJournalRows(validationJournalList, True)

        Return ok
    End Function

    'Valide les saisons
    Public Function ValidateSeason(ByVal CompanyCode As GBasic.GBString) As Boolean
        Dim ok As Boolean
        Dim validationJournalList As New List(Of GValidationJournal)

        ' Season rows are built with no date argument, and the period to clear comes from the
        ' first created row, as in ValidateMonth.
        ok = MValidationJournal.CreateSeasonValidationJournalRows(GAI.ConnectingUser, validationJournalList)

        If (ok AndAlso Not validationJournalList Is Nothing) Then
            If validationJournalList.Count > 0 Then
                ok = MValidationJournal.DeleteValidationJournalRows(CompanyCode, GDeclaration.EValidationJournalType.Season, New GBasic.GBTimePeriod(validationJournalList.Item(0).StartDate, validationJournalList.Item(0).EndDate), False)
            End If
        End If

        If ok Then ok = MValidationJournal.AddNewValidationJournalRows(validationJournalList, True)

        Return ok
    End Function

    Public Function LoadSCashStates(ByRef SCashStates As GSale.GCollectionGSCashState, ByVal AutomaticMoreInfoCancel As Boolean, ByRef NbCashState As Integer, ByRef NbCertified As Integer, ByRef NbSaleOp As Integer, ByRef NbPaymentOp As Integer, ByRef NbOrderOp As Integer) As Boolean
        ' This and the following data methods pass their arguments unchanged to the shared
        ' MAccount; ByRef parameters such as these counts are filled there.
        LoadSCashStates = MAccount.LoadSCashStates(SCashStates, AutomaticMoreInfoCancel, NbCashState, NbCertified, NbSaleOp, NbPaymentOp, NbOrderOp)
    End Function

    Public Function UnLoadCashStates(ByRef CashStates As GCollectionGCashState, ByRef NbCashState As Integer) As Boolean
        UnLoadCashStates = MAccount.UnLoadCashStates(CashStates, NbCashState)
    End Function

    Public Function FindCashState(ByRef CompanyCode As GBasic.GBString, ByRef InternalRef As GBasic.GBString, ByRef CashState As GCashState) As Boolean
        FindCashState = MAccount.FindCashState(CompanyCode, InternalRef, CashState)
    End Function

    Public Function FindCashStateWithOutKey(ByRef CompanyCode As GBasic.GBString, ByRef ADate As GBasic.GBDate, ByRef UserCode As GBasic.GBString, ByRef CashDeskModelCode As GBasic.GBString, ByRef CashDeskCode As GBasic.GBString, ByRef Pos As Short, ByRef CashState As GCashState) As Boolean
        FindCashStateWithOutKey = MAccount.FindCashStateWithOutKey(CompanyCode, ADate, UserCode, CashDeskModelCode, CashDeskCode, Pos, CashState)
    End Function

    Public Function FindFirstCashState(ByRef CompanyCode As GBasic.GBString, ByRef ADate As GBasic.GBDate, ByRef CashState As GCashState) As Boolean
        ' FindFirstCashState followed by repeated FindNextCashState calls iterates a company's
        ' cash states for a date, which is how ValidateDay uses them.
        FindFirstCashState = MAccount.FindFirstCashState(CompanyCode, ADate, CashState)
    End Function

    Public Function FindNextCashState(ByRef CompanyCode As GBasic.GBString, ByRef ADate As GBasic.GBDate, ByRef CashState As GCashState) As Boolean
        FindNextCashState = MAccount.FindNextCashState(CompanyCode, ADate, CashState)
    End Function

    Public Function FindCertifiedCashStateIncident(ByVal CompanyCode As GBasic.GBString, ByRef SCashState_InternalRef As GBasic.GBString, ByRef CashStateIncident As GCashStateIncident) As Boolean
        FindCertifiedCashStateIncident = MAccount.FindCertifiedCashStateIncident(CompanyCode, SCashState_InternalRef, CashStateIncident)
    End Function

    Public Function FindCertifiedCashStateIncidents(ByVal CompanyCode As GBasic.GBString, ByVal ADate As GBasic.GBTimePeriod, ByRef CashStateIncidents As List(Of GCashStateIncident)) As Boolean
        FindCertifiedCashStateIncidents = MAccount.FindCertifiedCashStateIncidents(CompanyCode, ADate, CashStateIncidents)
    End Function

    Public Function FindPaymentOperation(ByRef CompanyCode As GBasic.GBString, ByRef CashStateRef As GBasic.GBString, ByRef InternalRef As Double, ByRef PaymentOperation As GPaymentOperation) As Boolean
        FindPaymentOperation = MAccount.FindPaymentOperation(CompanyCode, CashStateRef, InternalRef, PaymentOperation)
    End Function

    Public Function FindSaleOperation(ByRef CompanyCode As GBasic.GBString, ByRef CashStateRef As GBasic.GBString, ByRef InternalRef As Double, ByRef SaleOperation As GSaleOperation) As Boolean
        FindSaleOperation = MAccount.FindSaleOperation(CompanyCode, CashStateRef, InternalRef, SaleOperation)
    End Function

    Public Function FindTransactionOperation(ByVal CompanyCode As GBasic.GBString, ByVal CashStateRef As GBasic.GBString, ByVal InternalRef As GBasic.GBDouble, ByRef transactionOperation As GTransactionOperation) As Boolean
        Return MAccount.FindTransactionOperation(CompanyCode, CashStateRef, InternalRef, transactionOperation)
    End Function

    Public Function InvoicingPaymentOperation(ByRef CompanyCode As GBasic.GBString, ByRef ICode As GBasic.GBString, ByRef StartDate As GBasic.GBDate, ByRef EndDate As GBasic.GBDate, ByRef ContractCustomerCode As GBasic.GBString, ByRef GCommit As Boolean) As Boolean
        InvoicingPaymentOperation = MAccount.InvoicingPaymentOperation(CompanyCode, ICode, StartDate, EndDate, ContractCustomerCode, GCommit)
    End Function

    Public Function InvoicingSaleOperation(ByRef CompanyCode As GBasic.GBString, ByRef ICode As GBasic.GBString, ByRef StartDate As GBasic.GBDate, ByRef EndDate As GBasic.GBDate, ByRef GroupCode As GBasic.GBString, ByRef ContractCustomerCode As GBasic.GBString, ByRef IVouchers As String, ByRef GCommit As Boolean) As Boolean
        InvoicingSaleOperation = MAccount.InvoicingSaleOperation(CompanyCode, ICode, StartDate, EndDate, GroupCode, ContractCustomerCode, IVouchers, GCommit)
    End Function

    Public Function InvoicingOrderOperation(ByRef CompanyCode As GBasic.GBString, ByRef ICode As GBasic.GBString, ByRef StartDate As GBasic.GBDate, ByRef EndDate As GBasic.GBDate, ByRef GroupCode As GBasic.GBString, ByRef ContractCustomerCode As GBasic.GBString, ByRef IVouchers As String, ByRef GCommit As Boolean) As Boolean
        InvoicingOrderOperation = MAccount.InvoicingOrderOperation(CompanyCode, ICode, StartDate, EndDate, GroupCode, ContractCustomerCode, IVouchers, GCommit)
    End Function

    Public Function InvoicingDiscountSaleOperation(ByRef CompanyCode As GBasic.GBString, ByRef ICode As GBasic.GBString, ByRef EndDate As GBasic.GBDate, ByRef GroupCode As GBasic.GBString, ByRef ContractCustomerCode As GBasic.GBString, ByRef IVouchers As String, ByRef GCommit As Boolean) As Boolean
        InvoicingDiscountSaleOperation = MAccount.InvoicingDiscountSaleOperation(CompanyCode, ICode, EndDate, GroupCode, ContractCustomerCode, IVouchers, GCommit)
    End Function

    Public Function InvoicingDiscountOrderOperation(ByRef CompanyCode As GBasic.GBString, ByRef ICode As GBasic.GBString, ByRef EndDate As GBasic.GBDate, ByRef GroupCode As GBasic.GBString, ByRef ContractCustomerCode As GBasic.GBString, ByRef IVouchers As String, ByRef GCommit As Boolean) As Boolean
        InvoicingDiscountOrderOperation = MAccount.InvoicingDiscountOrderOperation(CompanyCode, ICode, EndDate, GroupCode, ContractCustomerCode, IVouchers, GCommit)
    End Function

    Public Function InvoicingCommissionSaleOperation(ByRef CompanyCode As GBasic.GBString, ByRef ICode As GBasic.GBString, ByRef EndDate As GBasic.GBDate, ByRef GroupCode As GBasic.GBString, ByRef ContractCustomerCode As GBasic.GBString, ByRef IVouchers As String, ByRef GCommit As Boolean) As Boolean
        InvoicingCommissionSaleOperation = MAccount.InvoicingCommissionSaleOperation(CompanyCode, ICode, EndDate, GroupCode, ContractCustomerCode, IVouchers, GCommit)
    End Function

    Public Function InvoicingCommissionOrderOperation(ByRef CompanyCode As GBasic.GBString, ByRef ICode As GBasic.GBString, ByRef EndDate As GBasic.GBDate, ByRef GroupCode As GBasic.GBString, ByRef ContractCustomerCode As GBasic.GBString, ByRef IVouchers As String, ByRef GCommit As Boolean) As Boolean
        InvoicingCommissionOrderOperation = MAccount.InvoicingCommissionOrderOperation(CompanyCode, ICode, EndDate, GroupCode, ContractCustomerCode, IVouchers, GCommit)
    End Function

    Public Function UnInvoicingOrderOperation(ByRef CompanyCode As GBasic.GBString, ByRef ICode As GBasic.GBString, ByRef GCommit As Boolean) As Boolean
        UnInvoicingOrderOperation = MAccount.UnInvoicingOrderOperation(CompanyCode, ICode, GCommit)
    End Function

    Public Function UnInvoicingSaleOperation(ByRef CompanyCode As GBasic.GBString, ByRef ICode As GBasic.GBString, ByRef GCommit As Boolean) As Boolean
        UnInvoicingSaleOperation = MAccount.UnInvoicingSaleOperation(CompanyCode, ICode, GCommit)
    End Function

    Public Function UnInvoicingDiscountOrderOperation(ByRef CompanyCode As GBasic.GBString, ByRef ICode As GBasic.GBString, ByRef GCommit As Boolean) As Boolean
        UnInvoicingDiscountOrderOperation = MAccount.UnInvoicingDiscountOrderOperation(CompanyCode, ICode, GCommit)
    End Function

    Public Function UnInvoicingDiscountSaleOperation(ByRef CompanyCode As GBasic.GBString, ByRef ICode As GBasic.GBString, ByRef GCommit As Boolean) As Boolean
        UnInvoicingDiscountSaleOperation = MAccount.UnInvoicingDiscountSaleOperation(CompanyCode, ICode, GCommit)
    End Function

    Public Function UnLinkPaymentMoreInfo(ByRef PaymentOperation As GPaymentOperation, ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef GCommit As Boolean) As Boolean
        UnLinkPaymentMoreInfo = MAccount.UnLinkPaymentMoreInfo(PaymentOperation, MoreInfoCompanyCode, MoreInfoCode, GCommit)
    End Function
    Public Function DeletePersonalMoreInfo(ByVal CompanyCode As String, ByVal Code As String, ByVal StartDate As GBasic.GBDate, ByVal EndDate As GBasic.GBDate) As Boolean
        Return MAccount.DeletePersonalMoreInfo(CompanyCode, Code, StartDate, EndDate)
    End Function

    Public Function LinkPaymentMoreInfo(ByRef PaymentOperation As GPaymentOperation, ByRef MoreInfoCompanyCode As GBasic.GBString, ByRef MoreInfoCode As GBasic.GBString, ByRef InternalRef As Double, ByRef Info As GBasic.GBString, ByRef GCommit As Boolean) As Boolean
        LinkPaymentMoreInfo = MAccount.LinkPaymentMoreInfo(PaymentOperation, MoreInfoCompanyCode, MoreInfoCode, InternalRef, Info, GCommit)
    End Function

    Public Function UpdateMoreInfo(ByRef MoreInfo As GData.GMoreInfo, ByRef OldMoreInfo As GBasic.GBString, ByRef NewMoreInfo As GBasic.GBString, ByRef GCommit As Boolean) As Boolean
        UpdateMoreInfo = MAccount.UpdateMoreInfo(MoreInfo, OldMoreInfo, NewMoreInfo, GCommit)
    End Function

    Public Function FindFirstInvoicingFilter(ByRef ContractCustomerCode As GBasic.GBString, ByRef PriceGroupCode As GBasic.GBString, ByRef InvoicingFilter As GInvoicingFilter) As Boolean
        FindFirstInvoicingFilter = MAccount.FindFirstInvoicingFilter(ContractCustomerCode, PriceGroupCode, InvoicingFilter)
    End Function

    Public Function FindNextInvoicingFilter(ByRef InvoicingFilter As GInvoicingFilter) As Boolean
        FindNextInvoicingFilter = MAccount.FindNextInvoicingFilter(InvoicingFilter)
    End Function

    Public Function UpdateSaleCancel(ByVal Company As GData.GCompany, ByVal AutomaticMoreInfoCancel As Boolean, ByVal dtBegin As GBasic.GBDate, ByVal dtEnd As GBasic.GBDate) As Boolean
        ' Passes the company code and whether the company allows SCRMClientManagement instead of
        ' the whole company object.
        Return MAccount.UpdateSaleCancel(Company.Code, Company.Allow("SCRMClientManagement"), AutomaticMoreInfoCancel, dtBegin, dtEnd)
    End Function

    Public Function LockDatabase() As Boolean
        ' The lock, transaction and query wrappers call MDB with no Nothing check, so they need a
        ' connection opened by InitDB or ConnectDB and throw a NullReferenceException after
        ' DisconnectDB.
        LockDatabase = MDB.LockDatabase()
    End Function

    Public Function UnLockDatabase() As Boolean
        UnLockDatabase = MDB.UnLockDatabase()
    End Function

    Public Function LockTable(ByRef table As String) As Boolean
        LockTable = MDB.LockTable(table)
    End Function

    Public Function UnLockTable(ByRef table As String) As Boolean
        UnLockTable = MDB.UnLockTable(table)
    End Function

    Public Function UnLockAll() As Boolean
        UnLockAll = MDB.UnLockAll()
    End Function

    Public Function BeginTransaction() As Boolean
        BeginTransaction = MDB.BeginTransaction()
    End Function

    Public Function EndTransaction(ByRef result As Boolean) As Boolean
        EndTransaction = MDB.EndTransaction(result)
    End Function

    Public Function ExecuteQuery(ByRef query As String) As Boolean
        ExecuteQuery = MDB.ExecuteQuery(query)
    End Function

    Public Function ExecuteQueryWithResult(ByRef query As String, ByRef result As GMDBResultSet, ByRef nbr As Integer) As Boolean
        ExecuteQueryWithResult = MDB.ExecuteQueryWithResult(query, result, nbr)
    End Function

    Public Function ExecuteQueryWithResultNoNbr(ByRef query As String, ByRef result As GMDBResultSet) As Boolean
        ExecuteQueryWithResultNoNbr = MDB.ExecuteQueryWithResultNoNbr(query, result)
    End Function

    ''' <summary>
    ''' Assigns the GGlobal module's shared fields, so constructing another GGAccount replaces the
    ''' Config, MDB and other objects that earlier instances were using.
    ''' </summary>
    Private Sub Class_Initialize_Renamed()
        Config = New GBasic.GConfig
        MMessage = New GBasic.GMMessage
        MDB = New GBasic.GMDB

        MAccount = New GMAccount
        MValidationJournal = New GMValidationJournal
        ConnectingUser = New GData.GCashier
    End Sub
    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Public Function GetNotStoredCSList(ByVal CompanyCode As GBasic.GBString, ByVal csFilter As GCashState, ByVal TicketCode As GBasic.GBString, ByVal TicketMinUnit As Integer, ByVal StartDate As GBasic.GBDate, ByVal EndDate As GBasic.GBDate, ByRef CSList As GCollectionGCashState) As Boolean
        Return MAccount.GetNotStoredCSList(CompanyCode, csFilter, TicketCode, TicketMinUnit, StartDate, EndDate, CSList)
    End Function

    Public Function UpdateIsAlreadyStored(ByVal cs As GCashState, ByVal TicketCode As GBasic.GBString, ByVal TicketMinUnit As Integer, ByVal isAlreadyStored As GBasic.GBBoolean, ByVal GCommit As Boolean) As Boolean
        Return MAccount.UpdateIsAlreadyStored(cs, TicketCode, TicketMinUnit, isAlreadyStored, GCommit)
    End Function

    ''' <summary>
    ''' Plain concatenation with no separator; GAccount and 01 give GAccount01.
    ''' </summary>
    Private Function GetDSNName(ByVal Root As String, ByVal CompanyCode As String) As String
        Return Root & CompanyCode
    End Function
End Class
