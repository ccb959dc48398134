''' <summary>A table export of a batch: the line layout it writes.</summary>
Friend Class GTableExp
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Line_Code As New GBasic.GBString

    Public Sub Trace(ByVal Text As String)
        GGlobal.AddTrace(Code.Value & ": " & Text)
    End Sub
End Class
