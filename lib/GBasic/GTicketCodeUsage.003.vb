''' <summary>The company and the three-part form (company, code, usage) that the DTA provider (003) uses.</summary>
Partial Public Class GTicketCodeUsage
    Public CompanyCode As String = ""

    Public Sub New(ByVal CompanyCode As String, ByVal Code As String, ByVal Usage As Integer)
        Me.CompanyCode = CompanyCode
        Me.Code = Code
        Me.Usage = Usage
    End Sub
End Class
