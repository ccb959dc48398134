Imports System.IO

''' <summary>
''' The program's base services: its folders, the last error, and helpers on ids. GPath,
''' G7Path and GLocalPath are all the folder named by the environment variable GPATH, or else
''' the first folder named "data" found walking up from the program's folder.
''' </summary>
Partial Public Class GGBasic
    Public Enum EInitMessages
        MMessageError
        EGMMessageCouldNotInit
        NoOpenMessage
        MsgNotInitialized
        MsgNotFoundIni
        NoConfigFind
        MsgNotFoundDB
        NoOpenDB
    End Enum

    Public [Error] As New GError
    Private mPath As String

    ''' <summary>The fixed texts of the errors met before a message data base is open.</summary>
    Public Shared Function MessageForInit(ByVal Msg As EInitMessages) As String
        Select Case Msg
            Case EInitMessages.MsgNotFoundIni, EInitMessages.NoConfigFind
                Return "Setting not found in"
            Case EInitMessages.MsgNotFoundDB, EInitMessages.NoOpenDB
                Return "Could not open the data base"
            Case Else
                Return "Could not open the message data base of"
        End Select
    End Function

    ''' <summary>
    ''' Finds the program's folders. Returns False, with ErrorMessage set, when there is none.
    ''' </summary>
    Public Function Init(ByRef BatchMode As Boolean, Optional ByRef ErrorMessage As String = "", Optional ByRef Channel As String = "") As Boolean
        mPath = Nothing
        If GPath Is Nothing Then
            ErrorMessage = "No data folder: set GPATH"
            ErrorInitMessage(ErrorMessage, "GGBasic", "Init")
            Return False
        End If
        Return True
    End Function

    Public ReadOnly Property GPath() As String
        Get
            If mPath Is Nothing Then mPath = FindPath()
            Return mPath
        End Get
    End Property

    Public ReadOnly Property G7Path() As String
        Get
            Return GPath
        End Get
    End Property

    Public ReadOnly Property GLocalPath() As String
        Get
            Return GPath
        End Get
    End Property

    Private Shared Function FindPath() As String
        Dim env As String = Environment.GetEnvironmentVariable("GPATH")
        If Not String.IsNullOrEmpty(env) Then Return env.TrimEnd("\"c, "/"c)
        Dim dir As DirectoryInfo = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While dir IsNot Nothing
            Dim data As String = Path.Combine(dir.FullName, "data")
            If Directory.Exists(data) Then Return data
            dir = dir.Parent
        End While
        Return Nothing
    End Function

    ''' <summary>Records a failure of a library's Init as a fatal error, and traces it.</summary>
    Public Sub ErrorInitMessage(ByVal Msg As String, ByVal ClassName As String, ByVal MethodName As String, Optional ByVal Info As String = "")
        [Error].InitWithStringAndLog(GBasicCS.TraceLevel.Critical, Msg, ClassName, MethodName, Info)
        [Error].Level = GDeclaration.EErrorLevel.Fatal
    End Sub

    ''' <summary>An id made of a company code and a code: "Company-Code".</summary>
    Public Shared Function FormatId(ByVal CompanyCode As GBString, ByVal Code As GBString) As String
        Return CompanyCode.Value & "-" & Code.Value
    End Function

    ''' <summary>The code of an id: the text after its first "-" ("" when it has none).</summary>
    Public Shared Function GetCodeFromId(ByVal Id As String) As GBString
        Dim i As Integer = If(Id, "").IndexOf("-"c)
        Return New GBString(If(i < 0, "", Id.Substring(i + 1)))
    End Function

    ''' <summary>The company of an id: the text before its first "-" (the whole id when it has none).</summary>
    Public Shared Function GetCompanyCodeFromId(ByVal Id As String) As GBString
        Dim i As Integer = If(Id, "").IndexOf("-"c)
        Return New GBString(If(i < 0, Id, Id.Substring(0, i)))
    End Function

    ''' <summary>The company that holds the code directly: the text before the id's last "-".</summary>
    Public Shared Function GetChildCompanyCodeFromId(ByVal Id As String) As GBString
        Dim i As Integer = If(Id, "").LastIndexOf("-"c)
        Return New GBString(If(i < 0, Id, Id.Substring(0, i)))
    End Function

    ''' <summary>
    ''' The Luhn check digit of the digits of ChipID followed by those of SerialNumber (other
    ''' characters are skipped).
    ''' </summary>
    Public Shared Function LuhnCheck(ByVal ChipID As String, ByVal SerialNumber As String) As Integer
        Dim digits As String = ChipID & SerialNumber
        Dim sum As Integer = 0
        Dim doubleIt As Boolean = True
        For i As Integer = digits.Length - 1 To 0 Step -1
            If Char.IsDigit(digits(i)) Then
                Dim d As Integer = AscW(digits(i)) - AscW("0"c)
                If doubleIt Then
                    d *= 2
                    If d > 9 Then d -= 9
                End If
                sum += d
                doubleIt = Not doubleIt
            End If
        Next
        Return (10 - sum Mod 10) Mod 10
    End Function
End Class
