''' <summary>
''' The last error of a library: its text, level, and where it happened (Class, Method, Info).
''' InitWithStringAndLog also traces it through the GBasic trace source.
''' </summary>
Partial Public Class GError
    Public [Class] As String = ""
    Public Method As String = ""
    Public Info As String = ""
    Public Extra As String = ""
    Public Number As Integer
    Public Level As GDeclaration.EErrorLevel = GDeclaration.EErrorLevel.NoError
    Public message As New GErrorMessage
    ''' <summary>Set by GMDB when the last query broke a unique or primary key.</summary>
    Public IsDuplicateKeyError As Boolean
    ''' <summary>Set by GMDB when the last query broke a foreign key.</summary>
    Public IsForeignKeyViolationError As Boolean

    Private Shared ReadOnly Trace As New GBasicCS.GTrace(GBasicCS.TraceSourceEnum.GBasic)

    ''' <summary>Takes the text of message Code of Domain from the message data base MMessage.</summary>
    Public Sub Init(ByRef MMessage As GMMessage, ByVal Domain As Integer, ByVal Code As Integer, ByVal Level As GDeclaration.EErrorLevel, ByVal ClassName As String, ByVal MethodName As String, ByVal Info As String, Optional ByVal Extra As String = "", Optional ByVal Number As Integer = 0, Optional ByVal Other As String = "")
        Dim text As String = ""
        If MMessage IsNot Nothing Then text = MMessage.FindMessage(Domain, Code)
        InitWithString(text, Level, ClassName, MethodName, Info, Extra, Number, Other)
        message.Domain = Domain
        message.Code = Code
    End Sub

    Public Sub InitWithString(ByRef Msg As String, ByVal Level As GDeclaration.EErrorLevel, ByVal ClassName As String, ByVal MethodName As String, Optional ByVal Info As String = "", Optional ByVal Extra As String = "", Optional ByVal Number As Integer = 0, Optional ByVal Other As String = "")
        message = New GErrorMessage With {.Message = Msg}
        Me.Level = Level
        Me.Class = ClassName
        Me.Method = MethodName
        Me.Info = Info
        Me.Extra = Extra
        Me.Number = Number
        IsDuplicateKeyError = False
        IsForeignKeyViolationError = False
    End Sub

    Public Sub InitWithStringAndLog(ByVal TraceLevel As GBasicCS.TraceLevel, ByVal Msg As String, ByVal ClassName As String, ByVal MethodName As String, Optional ByVal Info As String = "", Optional ByVal Extra As String = "")
        InitWithString(Msg, If(TraceLevel <= GBasicCS.TraceLevel.Error, GDeclaration.EErrorLevel.EError, GDeclaration.EErrorLevel.WARNING), ClassName, MethodName, Info, Extra)
        Trace.Print(TraceLevel, "{0}.{1} [{2}] {3} {4}", ClassName, MethodName, Info, Msg, Extra)
    End Sub
End Class
