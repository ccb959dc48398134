' Exposes mailing-client operations and a one-time startup for the report client, keeping its
' working objects in shared GGlobal fields. The constructor creates the configuration, message,
' database and report handlers there unless GGlobal.InitOK is already True. Init then chains the
' GB, GD and GGC initializations, reads GReportClient.ini, opens the message database and the
' report database, and stores the outcome in GGlobal.InitOK. The mailing-client methods forward to
' GGlobal.MMailingClient, which the constructor creates. InitCR uses the CR that Init assigns, so
' InitCR has to be called after Init.
Option Strict Off
Option Explicit On
Public Class GGReportClient
	''' <summary>
	''' Copied from GB.Error during an Init call that runs its steps, and left unchanged when Init
	''' skips them.
	''' </summary>
	Public [Error] As GBasic.GError

	''' <summary>
	''' Filled by Init from the GReportClient key of the INI Database section; InitCR reads
	''' GGlobal.GRCI.DSN rather than this field.
	''' </summary>
	Public DSN As String ' Data Base Source Name

	Friend CR As GUI.GReportDoc

	'Commit false to do in memory change Then call commit
	Public Function DeleteAllMailingClient(ByRef GCommit As Boolean) As Boolean
		' Returns the handler's result unchanged; GGlobal.MMailingClient is assigned by this
		' class's constructor.
		DeleteAllMailingClient = GGlobal.MMailingClient.DeleteAllMailingClient(GCommit)
	End Function


	Public Function CopyClientToMailingClient(ByRef Client As GGCLient.GClient, ByRef MailingClient As GMailingClient) As Boolean
		CopyClientToMailingClient = GGlobal.MMailingClient.CopyClientToMailingClient(Client, MailingClient)
	End Function

	Public Function CreateMailingClientTable(ByRef GCommit As Boolean) As Boolean
		CreateMailingClientTable = GGlobal.MMailingClient.CreateMailingClientTable(GCommit)
	End Function


	''' <summary>
	''' Runs its steps only while GGlobal.InitOK is False, that is until an Init succeeds; a
	''' later call skips them all and returns True.
	''' </summary>
	Function Init() As Boolean
		' Starts True so that a call made after a successful Init returns True without repeating
		' any step.
		Dim FirstInitOK As Boolean

		' CR is replaced on every call, including the calls that skip the startup steps.
		CR = New GUI.GReportDoc
		Dim DBpath As String = ""
		Dim rg As New GBasic.GRegistry

		FirstInitOK = True

		If GGlobal.InitOK = False Then

			' Each later step runs only while every earlier one has succeeded, in the order GB,
			' GD, GGC, then the configuration reads and the database opens.
			FirstInitOK = GBasicGBGlobal_definst.GB.Init(True, "", "")

			If FirstInitOK = True Then FirstInitOK = GDataGDGlobal_definst.GD.Init

			If FirstInitOK = True Then
				FirstInitOK = GGCLientGGCGlobal_definst.GGC.Init(False, "")
			End If

			' GGC must also report IsConnected; a False here blocks every step that follows.
			FirstInitOK = FirstInitOK And GGCLientGGCGlobal_definst.GGC.IsConnected

			[Error] = GBasicGBGlobal_definst.GB.Error

			If FirstInitOK = True Then GGlobal.Config.Init(GBasicGBGlobal_definst.GB.GPath & "\INI\GReportClient.ini")

			If FirstInitOK Then
				' DBpath first holds the Message key, which is a path relative to GB.G7Path: a
				' G7Path of C:\G7 and a value of Msg.mdb open C:\G7\Msg.mdb.
				FirstInitOK = GGlobal.Config.ReadString("Database", "Message", "", DBpath, False)
				If FirstInitOK = False Then
					GBasicGBGlobal_definst.GB.ErrorInitMessage(GBasic.GGBasic.MessageForInit(GBasic.GGBasic.EInitMessages.NoOpenDB) & " GReportClient.ini", Me.GetType.Name, Reflection.MethodBase.GetCurrentMethod.Name, "")
				End If
			End If

			'Reopen DataBase for multi user session
			If FirstInitOK = True Then
				FirstInitOK = GGlobal.MMessage.Init(GBasicGBGlobal_definst.GB.G7Path & "\" & DBpath)
				If FirstInitOK = False Then
					GBasicGBGlobal_definst.GB.ErrorInitMessage(GBasic.GGBasic.MessageForInit(GBasic.GGBasic.EInitMessages.NoOpenMessage) & " GReportClient", Me.GetType.Name, Reflection.MethodBase.GetCurrentMethod.Name, "")
				End If
			End If

			If FirstInitOK = True Then
				' DBpath is reused here: the GReportClient key overwrites the message path, and
				' the value read goes to DSN, not to the database opened below.
				FirstInitOK = GGlobal.Config.ReadString("Database", "GReportClient", "", DBpath, False)
				If FirstInitOK = False Then
					GBasicGBGlobal_definst.GB.ErrorInitMessage(GBasic.GGBasic.MessageForInit(GBasic.GGBasic.EInitMessages.NoConfigFind) & " GReportClient.mdb", Me.GetType.Name, Reflection.MethodBase.GetCurrentMethod.Name, "")
				End If
				DSN = DBpath
			End If

			If FirstInitOK = True Then
				' The file that MDB actually opens comes from the DBQ value of the GReportClient
				' ODBC data source under HKEY_LOCAL_MACHINE, not from the INI setting.
				rg.Hkey = GBasic.GDeclaration.HKEY_REGISTRY.HKEY_LOCAL_MACHINE
				rg.Path = "Software\ODBC\ODBC.INI\GReportClient"

				FirstInitOK = rg.ReadString("DBQ", DBpath)
				If FirstInitOK = True Then
					FirstInitOK = GGlobal.MDB.Init(DBpath)
				End If

				If FirstInitOK = False Then
					GBasicGBGlobal_definst.GB.ErrorInitMessage(GBasic.GGBasic.MessageForInit(GBasic.GGBasic.EInitMessages.NoOpenDB) & " GReportClient.mdb", Me.GetType.Name, Reflection.MethodBase.GetCurrentMethod.Name, "")
				End If
			End If

			' Set even when a step failed; a failure leaves InitOK False, so the next Init call
			' retries the whole chain.
			GGlobal.DATEFORM = GBasic.GBDate.StringFormatOfDate
			GGlobal.InitOK = FirstInitOK
		End If



		Init = FirstInitOK
	End Function


	Sub InitCR()

		With CR
			' Built from the shared GRCI DSN and from GB.UserName and GB.Password; a DSN of Rep
			' with user u and password p gives DSN=Rep;UID=u;PWD=p;.
			.Connect = "DSN=" & GGlobal.GRCI.DSN & ";UID=" & GBasicGBGlobal_definst.GB.UserName & ";PWD=" & GBasicGBGlobal_definst.GB.Password & ";"
			Dim DBpath As String

			' The path is read before Dispose so that the same database file can be reopened after
			' CR's Connect string is set.
			DBpath = GGlobal.MDB.Base.Name
			GGlobal.MDB.Dispose()
			GGlobal.MDB.Init(DBpath)
		End With

	End Sub
	''' <summary>
	''' Each new instance made before a successful Init replaces every shared handler in GGlobal,
	''' so all callers use those of the newest instance.
	''' </summary>
	Private Sub Class_Initialize_Renamed()

		' Once Init has succeeded, the existing handlers and their open databases are kept.
		If GGlobal.InitOK = True Then Exit Sub

		GGlobal.Config = New GBasic.GConfig
		GGlobal.MMessage = New GBasic.GMMessage
		GGlobal.MDB = New GBasic.GMDBDAO

		GGlobal.MRSaleHisto = New GMRSaleHisto
		GGlobal.MRPaymentHisto = New GMRPaymentHisto
		GGlobal.MROrderHisto = New GMROrderHisto
		GGlobal.MRPaymentOrderHisto = New GMRPaymentOrderHisto
		GGlobal.MROrderList = New GMROrderList
		GGlobal.MRPaymentOrderList = New GMRPaymentOrderList
		GGlobal.MRClientFollowup = New GMRClientFollowup
		GGlobal.MRMileHisto = New GMRMileHisto

		GGlobal.MMailingClient = New GMMailingClient
		GGlobal.MRClient = New GMRClient

	End Sub


	Public Sub New()
		MyBase.New()
		Class_Initialize_Renamed()
	End Sub

End Class
