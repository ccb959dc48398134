''' <summary>A catalogue of the sale channel: its id, name, version and whether it is sold.</summary>
Public Class Catalog
    Public Id As String
    Public Name As String
    Public Version As String
    Public SaleEnabled As Boolean

    Public Overrides Function ToString() As String
        Return Name & " (" & Id & If(String.IsNullOrEmpty(Version), "", " v" & Version) & ")"
    End Function
End Class
