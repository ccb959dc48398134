Imports System.Net.Mail
Imports System.Drawing.Printing

''' <summary>
''' The user-interface library: mail, printing of plain text, the list of what blocks a delete,
''' and the message translator.
''' </summary>
Public Class GGUI
    Public ReadOnly Translator As New GTranslator

    ''' <summary>The library works in the program's folders: False when they can't be found.</summary>
    Public Function Init() As Boolean
        Return New GBasic.GBGlobal().GB.GPath IsNot Nothing
    End Function

    ''' <summary>
    ''' Sends the mail through its SMTP server; an attachment that doesn't exist is left out. A
    ''' failure is recorded in GB.Error and gives False.
    ''' </summary>
    Public Shared Function SendToEMail(ByVal Param As MSMailParam) As Boolean
        Try
            Using Mail As New MailMessage(), Client As New SmtpClient(Param.MSMail_Server, Param.MSMail_Port)
                Mail.From = New MailAddress(Param.MSMail_From)
                For Each Receiver As String In Param.MSMail_ToList.Split(";"c)
                    If Receiver.Trim() <> "" Then Mail.To.Add(Receiver.Trim())
                Next
                Mail.Subject = Param.MSMail_Subject
                Mail.Body = Param.MSMail_Message
                If Not String.IsNullOrEmpty(Param.MSMail_AttachmentName) AndAlso IO.File.Exists(Param.MSMail_AttachmentName) Then
                    Mail.Attachments.Add(New Attachment(Param.MSMail_AttachmentName))
                End If
                If Param.MSMail_DeliveryNotification Then Mail.DeliveryNotificationOptions = DeliveryNotificationOptions.OnSuccess
                Client.EnableSsl = Param.MSMail_SSL
                If Not String.IsNullOrEmpty(Param.MSMail_User) Then
                    Client.Credentials = New Net.NetworkCredential(Param.MSMail_User, Param.MSMail_Password)
                End If
                Client.Send(Mail)
                ' Mono's MailMessage.Dispose leaves the attachments open.
                Mail.Attachments.Dispose()
            End Using
            Return True
        Catch ex As Exception
            Dim GB As GBasic.GGBasic = New GBasic.GBGlobal().GB
            GB.Error.InitWithStringAndLog(GBasicCS.TraceLevel.Error, ex.Message, "GGUI", "SendToEMail", Param.MSMail_Server)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Prints Text in Font on the printer of Settings (the default printer when Nothing), page
    ''' after page; with ShowDialog the print dialog comes first and may cancel.
    ''' </summary>
    Public Shared Function PrintText(ByVal Text As String, ByVal Font As Font, ByVal Settings As PrinterSettings, ByVal ShowDialog As Boolean) As Boolean
        Dim Lines() As String = Text.Replace(vbCrLf, vbLf).Split(ChrW(10))
        Dim Index As Integer = 0
        Using Doc As New PrintDocument()
            If Settings IsNot Nothing Then Doc.PrinterSettings = Settings
            If ShowDialog Then
                Using Dialog As New PrintDialog With {.Document = Doc}
                    If Dialog.ShowDialog() <> DialogResult.OK Then Return False
                End Using
            End If
            AddHandler Doc.PrintPage,
                Sub(sender As Object, e As PrintPageEventArgs)
                    Dim Y As Single = e.MarginBounds.Top
                    Dim Height As Single = Font.GetHeight(e.Graphics)
                    While Index < Lines.Length AndAlso Y + Height <= e.MarginBounds.Bottom
                        e.Graphics.DrawString(Lines(Index), Font, Brushes.Black, e.MarginBounds.Left, Y)
                        Y += Height
                        Index += 1
                    End While
                    e.HasMorePages = Index < Lines.Length
                End Sub
            Doc.Print()
        End Using
        Return True
    End Function

    ''' <summary>
    ''' Shows what blocks the delete of List.ObjectCode, one line per message; OK only when the
    ''' delete is enabled and the user confirms.
    ''' </summary>
    Public Function ShowDeleteList(ByVal List As GDeleteList, ByVal Messages As Collection) As DialogResult
        List.lstMessages.Items.Clear()
        For Each Message As Object In Messages
            List.lstMessages.Items.Add(Message)
        Next
        Return List.ShowDialog()
    End Function
End Class
