''' <summary>What the key-card reader found on its antenna.</summary>
Public Class CheckKCView
    Public Status As CheckKCStatus
    Public DataCarrierId As String = ""
    Public ErrorMessage As String = ""
    Public IsExternalAntenna As Boolean
    Public IsPrivilegeCard As Boolean
End Class
