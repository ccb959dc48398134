''' <summary>
''' A row of the main data base's Company table: the company and its mail settings (sender and SMTP server).
''' </summary>
Partial Public Class GCompany
    Public Code As New GBasic.GBString
    Public Name As New GBasic.GBString
    Public Mail As New GBasic.GBString
    Public MailServerName As New GBasic.GBString
    Public MailServerPort As Integer = 25
    Public MailSSL As New GBasic.GBBoolean
    Public MailServerLogin As New GBasic.GBString
    Public MailServerPwd As New GBasic.GBString
End Class
