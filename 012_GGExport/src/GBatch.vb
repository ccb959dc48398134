''' <summary>An export batch of a company.</summary>
Friend Class GBatch
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString

    Public Sub Trace(ByVal Text As String)
        GGlobal.AddTrace(Code.Value & ": " & Text)
    End Sub
End Class
