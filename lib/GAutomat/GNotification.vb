''' <summary>A notification for the cash desk (Notification table).</summary>
Public Class GNotification
    Public Id As Integer
    Public Severity As String
    Public ValidFrom As Date
    Public ValidTo As Date
    Public Name As String
    Public Description As String
End Class
