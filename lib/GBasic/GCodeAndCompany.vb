''' <summary>
''' A code with its company.
''' </summary>
Public Class GCodeAndCompany
    Public Code As String = ""
    Public CompanyCode As String = ""

    Public Sub New()
    End Sub

    Public Sub New(ByVal CompanyCode As String, ByVal Code As String)
        Me.CompanyCode = CompanyCode
        Me.Code = Code
    End Sub
End Class
