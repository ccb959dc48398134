' Holds one mailing-list person record as GBString and GBDate wrappers. On construction every text
' field is set to empty and the birth date to the creation time. AddNew passes the record itself,
' with the commit flag, to GGlobal.MMailingClient.AddNewMailingClient, which GGReportClient's
' constructor creates, so a GGReportClient must exist first. toString flattens the record into one
' semicolon-separated line, using labels rather than codes.
Option Strict Off
Option Explicit On
''' <summary>
''' The ProgId names the class for COM clients when the assembly is registered for COM interop, and
''' the public parameterless constructor lets COM create it.
''' </summary>
<System.Runtime.InteropServices.ProgId("GMailingClient_NET.GMailingClient")> Public Class GMailingClient

	'local variable(s) to hold property value(s)
	Private mvarName As New GBasic.GBString
	''' <summary>
	''' Each field starts as a new wrapper before the constructor sets its Value; the properties
	''' hand out and replace these wrappers, not plain strings.
	''' </summary>
	Private mvarSurName As New GBasic.GBString
	''' <summary>
	''' BirthDate is the only field that does not hold text, and the only one whose default is not
	''' empty.
	''' </summary>
	Private mvarBirthDate As New GBasic.GBDate
	''' <summary>
	''' Four free address lines, exported in order between BirthDate and PostCode.
	''' </summary>
	Private mvarAddress1 As New GBasic.GBString
	Private mvarAddress2 As New GBasic.GBString
	Private mvarAddress3 As New GBasic.GBString
	Private mvarAddress4 As New GBasic.GBString
	Private mvarPostCode As New GBasic.GBString
	Private mvarTown As New GBasic.GBString
	''' <summary>
	''' Code and label pairs for country, nationality, identity and heading are stored side by side,
	''' but toString writes only the labels.
	''' </summary>
	Private mvarCountryCode As New GBasic.GBString
	Private mvarCountryLabel As New GBasic.GBString
	Private mvarNationalityCode As New GBasic.GBString
	Private mvarNationalityLabel As New GBasic.GBString
	Private mvarTelephonNumber As New GBasic.GBString
	Private mvarMobilePhone As New GBasic.GBString
	Private mvarFaxNumber As New GBasic.GBString
	Private mvarMail As New GBasic.GBString
	Private mvarIdentityCode As New GBasic.GBString
	Private mvarIdentityLabel As New GBasic.GBString
	Private mvarIdentityNum As New GBasic.GBString
	Private mvarComment As New GBasic.GBString
	Private mvarHeadingCode As New GBasic.GBString
	Private mvarHeadingLabel As New GBasic.GBString

	''' <summary>
	''' The initial True is overwritten by the handler's result, so the return reports only what
	''' AddNewMailingClient returned; GCommit is passed on by reference.
	''' </summary>
	Public Function AddNew(ByRef GCommit As Boolean) As Boolean

		AddNew = True
		AddNew = GGlobal.MMailingClient.AddNewMailingClient(Me, GCommit)

	End Function

	''' <summary>
	''' Setters store whatever wrapper they receive, with no check, and toString later calls
	''' ToStringFile on it.
	''' </summary>
	Public Property Name() As GBasic.GBString
		Get
			Name = mvarName
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarName = Value
		End Set
	End Property

	Public Property SurName() As GBasic.GBString
		Get
			SurName = mvarSurName
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarSurName = Value
		End Set
	End Property

	''' <summary>
	''' The export's date column uses Value.ToShortDateString, so it follows the current culture's
	''' short date pattern.
	''' </summary>
	Public Property BirthDate() As GBasic.GBDate
		Get
			BirthDate = mvarBirthDate
		End Get
		Set(ByVal Value As GBasic.GBDate)
			mvarBirthDate = Value
		End Set
	End Property

	Public Property Address1() As GBasic.GBString
		Get
			Address1 = mvarAddress1
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarAddress1 = Value
		End Set
	End Property

	Public Property Address2() As GBasic.GBString
		Get
			Address2 = mvarAddress2
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarAddress2 = Value
		End Set
	End Property

	Public Property Address3() As GBasic.GBString
		Get
			Address3 = mvarAddress3
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarAddress3 = Value
		End Set
	End Property

	Public Property Address4() As GBasic.GBString
		Get
			Address4 = mvarAddress4
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarAddress4 = Value
		End Set
	End Property

	Public Property PostCode() As GBasic.GBString
		Get
			PostCode = mvarPostCode
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarPostCode = Value
		End Set
	End Property

	Public Property Town() As GBasic.GBString
		Get
			Town = mvarTown
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarTown = Value
		End Set
	End Property

	''' <summary>
	''' CountryCode is kept on the record but is not written by toString.
	''' </summary>
	Public Property CountryCode() As GBasic.GBString
		Get
			CountryCode = mvarCountryCode
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarCountryCode = Value
		End Set
	End Property

	Public Property CountryLabel() As GBasic.GBString
		Get
			CountryLabel = mvarCountryLabel
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarCountryLabel = Value
		End Set
	End Property

	Public Property NationalityCode() As GBasic.GBString
		Get
			NationalityCode = mvarNationalityCode
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarNationalityCode = Value
		End Set
	End Property

	Public Property NationalityLabel() As GBasic.GBString
		Get
			NationalityLabel = mvarNationalityLabel
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarNationalityLabel = Value
		End Set
	End Property

	Public Property TelephonNumber() As GBasic.GBString
		Get
			TelephonNumber = mvarTelephonNumber
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarTelephonNumber = Value
		End Set
	End Property

	Public Property MobilePhone() As GBasic.GBString
		Get
			MobilePhone = mvarMobilePhone
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarMobilePhone = Value
		End Set
	End Property

	Public Property FaxNumber() As GBasic.GBString
		Get
			FaxNumber = mvarFaxNumber
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarFaxNumber = Value
		End Set
	End Property

	Public Property Mail() As GBasic.GBString
		Get
			Mail = mvarMail
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarMail = Value
		End Set
	End Property

	''' <summary>
	''' Like the other code fields, IdentityCode is left out of the toString line; only
	''' IdentityLabel and IdentityNum are exported.
	''' </summary>
	Public Property IdentityCode() As GBasic.GBString
		Get
			IdentityCode = mvarIdentityCode
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarIdentityCode = Value
		End Set
	End Property

	Public Property IdentityLabel() As GBasic.GBString
		Get
			IdentityLabel = mvarIdentityLabel
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarIdentityLabel = Value
		End Set
	End Property

	Public Property IdentityNum() As GBasic.GBString
		Get
			IdentityNum = mvarIdentityNum
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarIdentityNum = Value
		End Set
	End Property

	Public Property Comment() As GBasic.GBString
		Get
			Comment = mvarComment
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarComment = Value
		End Set
	End Property

	''' <summary>
	''' HeadingCode is not exported either; HeadingLabel is the last column of the line.
	''' </summary>
	Public Property HeadingCode() As GBasic.GBString
		Get
			HeadingCode = mvarHeadingCode
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarHeadingCode = Value
		End Set
	End Property

	Public Property HeadingLabel() As GBasic.GBString
		Get
			HeadingLabel = mvarHeadingLabel
		End Get
		Set(ByVal Value As GBasic.GBString)
			mvarHeadingLabel = Value
		End Set
	End Property

	Private Sub Class_Initialize_Renamed()

		mvarName.Value = ""
		mvarSurName.Value = ""
		' Now fills the birth date with the construction time, so a record whose birth date is
		' never set exports its creation date.
		mvarBirthDate.Value = Now
		mvarAddress1.Value = ""
		mvarAddress2.Value = ""
		mvarAddress3.Value = ""
		mvarAddress4.Value = ""
		mvarPostCode.Value = ""
		mvarTown.Value = ""
		mvarCountryCode.Value = ""
		mvarCountryLabel.Value = ""
		mvarNationalityCode.Value = ""
		mvarNationalityLabel.Value = ""
		mvarTelephonNumber.Value = ""
		' String.Empty and the empty literal are the same value, so MobilePhone defaults like the
		' other text fields.
		mvarMobilePhone.Value = String.Empty
		mvarFaxNumber.Value = ""
		mvarMail.Value = ""
		mvarIdentityCode.Value = ""
		mvarIdentityLabel.Value = ""
		mvarIdentityNum.Value = ""
		mvarComment.Value = ""
		mvarHeadingCode.Value = ""
		mvarHeadingLabel.Value = ""
	End Sub

	Public Sub New()
		MyBase.New()
		' Defaults are set here, after the field initializers have created each wrapper.
		Class_Initialize_Renamed()
	End Sub

	Public Overrides Function toString() As String
		' Writes 19 columns joined by 18 semicolons: Name, SurName, BirthDate, Address1 to
		' Address4, PostCode, Town, CountryLabel, NationalityLabel, TelephonNumber, MobilePhone,
		' FaxNumber, Mail, IdentityLabel, IdentityNum, Comment, HeadingLabel. Text columns go
		' through ToStringFile, while the date column uses the short date string.
		toString = mvarName.ToStringFile & ";" & mvarSurName.ToStringFile & ";" & mvarBirthDate.Value.ToShortDateString & ";" & mvarAddress1.ToStringFile & ";" & mvarAddress2.ToStringFile & ";" & mvarAddress3.ToStringFile & ";" & mvarAddress4.ToStringFile & ";" & mvarPostCode.ToStringFile & ";" & mvarTown.ToStringFile & ";" & mvarCountryLabel.ToStringFile & ";" & mvarNationalityLabel.ToStringFile & ";" & mvarTelephonNumber.ToStringFile & ";" & mvarMobilePhone.ToStringFile & ";" & mvarFaxNumber.ToStringFile & ";" & mvarMail.ToStringFile & ";" & mvarIdentityLabel.ToStringFile & ";" & mvarIdentityNum.ToStringFile & ";" & mvarComment.ToStringFile & ";" & mvarHeadingLabel.ToStringFile
	End Function

End Class
