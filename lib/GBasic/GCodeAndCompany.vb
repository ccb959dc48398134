''' <summary>
''' A code with its company.
''' </summary>
Public Class GCodeAndCompany
    Public Code As String
    Public CompanyCode As String

    Public Sub New(ByVal Code As String, ByVal CompanyCode As String)
        Me.Code = Code
        Me.CompanyCode = CompanyCode
    End Sub
End Class
