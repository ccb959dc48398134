''' <summary>
''' A code with its company.
''' </summary>
Public Class GCodeAndCompany
End Class
