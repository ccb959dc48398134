''' <summary>
''' A ticket as the user types it: a product code, or a number that is a minimum unit (usage).
''' </summary>
Partial Public Class GTicketCodeUsage
    Public Code As String = ""
    Public Usage As Integer

    Public Sub New(ByVal CompanyCode As String, ByVal Ticket As String)
        Me.CompanyCode = CompanyCode
        Ticket = Trim(Ticket)
        If Ticket <> "" AndAlso IsNumeric(Ticket) Then
            Usage = CInt(Ticket)
        Else
            Code = Ticket
        End If
    End Sub
End Class
