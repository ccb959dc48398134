''' <summary>The ISO 8601 forms of a date that the DTA provider (003) prints.</summary>
Partial Public Class GBDate
    Public Function ConvertToISO8601Date() As String
        Return Value.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Function ConvertToISO8601DateTime() As String
        Return Value.ToString("yyyy-MM-ddTHH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
