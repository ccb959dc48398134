''' <summary>The customer a sale operation is for (a reservation's).</summary>
Public Class GClientInfo
    Public SurName As String = ""
    Public Name As String = ""
    Public BirthDate As Date
End Class
