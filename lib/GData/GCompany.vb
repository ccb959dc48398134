''' <summary>
''' A company.
''' </summary>
Public Class GCompany
End Class
