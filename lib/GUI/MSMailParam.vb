''' <summary>
''' A mail to send: sender, receivers (addresses separated by ";"), text, attachment, and the
''' SMTP server with its port, SSL and login.
''' </summary>
Public Class MSMailParam
    Public Property MSMail_From As String
    Public Property MSMail_ToList As String
    Public Property MSMail_Subject As String
    Public Property MSMail_Message As String
    Public Property MSMail_AttachmentName As String
    Public Property MSMail_DeliveryNotification As Boolean
    Public Property MSMail_Server As String
    Public Property MSMail_Port As Integer = 25
    Public Property MSMail_SSL As Boolean
    Public Property MSMail_User As String
    Public Property MSMail_Password As String
End Class
