''' <summary>A line layout of the export: its column exports in order.</summary>
Friend Class GLine
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
    Public ColExpList As New List(Of GColExp)

    ''' <summary>Reads the line; False, with the error set, when there isn't exactly one.</summary>
    Public Function Find(ByVal CompanyCode As GBasic.GBString, ByVal Code As GBasic.GBString) As Boolean
        Dim Result As GBasic.GMDBResultSet = Nothing
        Dim OK As Boolean = GGlobal.MDB.ExecuteParamQueryWithResult("SELECT CompanyCode, Code, Label FROM Line WHERE CompanyCode=@p0 AND Code=@p1", Result, CompanyCode.Value, Code.Value)
        OK = OK AndAlso Result.RowCount = 1
        If OK Then
            Me.CompanyCode.SQLToVB(Result.rdoColumns("CompanyCode").Value)
            Me.Code.SQLToVB(Result.rdoColumns("Code").Value)
            Label.SQLToVB(Result.rdoColumns("Label").Value)
        Else
            GGlobal.GGEXPI.Error.Init(GGlobal.MMessage, 44, 4, GBasic.GDeclaration.EErrorLevel.ERR_Fatal, "GLine", "Find", Code.Value)
        End If
        Return OK
    End Function

    ''' <summary>Fills ColExpList with the line's column exports by NumOrder.</summary>
    Public Function GetAllColExp() As Boolean
        ColExpList = GGlobal.MColExp.FindAllOfLine(CompanyCode, Code)
        Return ColExpList IsNot Nothing
    End Function

    Public Sub Trace(ByVal Text As String)
        GGlobal.AddTrace(Code.Value & ": " & Text)
    End Sub
End Class
