Partial Public Class GCompany
    ''' <summary>The mail settings: sender address and the SMTP server that sends the company's mail.</summary>
    Public Mail As New GBasic.GBString
    Public MailServerName As New GBasic.GBString
    Public MailServerPort As Integer
    Public MailSSL As New GBasic.GBBoolean
    Public MailServerLogin As New GBasic.GBString
    Public MailServerPwd As New GBasic.GBString
End Class
