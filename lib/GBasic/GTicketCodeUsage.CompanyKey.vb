''' <summary>The company and the three-part form (company, code, usage) that the DTA provider (003) uses, as a
''' dictionary key of its ticket look-ups: two keys are equal when company, code and usage are.</summary>
Partial Public Class GTicketCodeUsage
    Public CompanyCode As String = ""

    Public Sub New(ByVal CompanyCode As String, ByVal Code As String, ByVal Usage As Integer)
        Me.CompanyCode = CompanyCode
        Me.Code = Code
        Me.Usage = Usage
    End Sub

    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        Dim other As GTicketCodeUsage = TryCast(obj, GTicketCodeUsage)
        Return other IsNot Nothing AndAlso other.CompanyCode = CompanyCode AndAlso other.Code = Code AndAlso other.Usage = Usage
    End Function

    Public Overrides Function GetHashCode() As Integer
        Return (CompanyCode & "|" & Code & "|" & Usage).GetHashCode()
    End Function
End Class
