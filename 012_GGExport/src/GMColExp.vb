''' <summary>
''' Persistence and formatting of column exports (table ColExp); FindFirst/FindNext walk the
''' column exports numbered by a counter.
''' </summary>
Friend Class GMColExp
    Private Const FieldList As String = "CompanyCode, Line_Code, NumOrder, Visible, Val, RefInfo_Code, NumCounter_Code, Length, Alignment, FillChar"
    Private mResult As GBasic.GMDBResultSet

    Private Sub InitWithResult(ByVal Result As GBasic.GMDBResultSet, ByVal ColExp As GColExp)
        ColExp.CompanyCode.SQLToVB(Result.rdoColumns("CompanyCode").Value)
        ColExp.Line_Code.SQLToVB(Result.rdoColumns("Line_Code").Value)
        ColExp.NumOrder = CInt(Result.rdoColumns("NumOrder").Value)
        ColExp.Visible.SQLToVB(Result.rdoColumns("Visible").Value)
        ColExp.Val.SQLToVB(Result.rdoColumns("Val").Value)
        ColExp.RefInfo_Code = CType(CInt(Result.rdoColumns("RefInfo_Code").Value), GDeclaration.ERefInfoCode)
        ColExp.NumCounter_Code.SQLToVB(Result.rdoColumns("NumCounter_Code").Value)
        ColExp.Length = If(IsDBNull(Result.rdoColumns("Length").Value), 0, CInt(Result.rdoColumns("Length").Value))
        ColExp.Alignment.SQLToVB(Result.rdoColumns("Alignment").Value)
        ColExp.FillChar.SQLToVB(Result.rdoColumns("FillChar").Value)
    End Sub

    ''' <summary>The column exports of a line by NumOrder, or Nothing when they can't be read.</summary>
    Public Function FindAllOfLine(ByVal CompanyCode As GBasic.GBString, ByVal LineCode As GBasic.GBString) As List(Of GColExp)
        Dim Result As GBasic.GMDBResultSet = Nothing
        If Not GGlobal.MDB.ExecuteParamQueryWithResult("SELECT " & FieldList & " FROM ColExp WHERE CompanyCode=@p0 AND Line_Code=@p1 ORDER BY NumOrder", Result, CompanyCode.Value, LineCode.Value) Then Return Nothing
        Dim List As New List(Of GColExp)
        Do While Not Result.EOF
            Dim ColExp As New GColExp
            InitWithResult(Result, ColExp)
            List.Add(ColExp)
            Result.MoveNext()
        Loop
        Return List
    End Function

    Public Function FindFirstColExpUsingNumCounter(ByVal NumCounter As GNumCounter, ByVal ColExp As GColExp) As Boolean
        If Not GGlobal.MDB.ExecuteParamQueryWithResult("SELECT " & FieldList & " FROM ColExp WHERE CompanyCode=@p0 AND NumCounter_Code=@p1 ORDER BY Line_Code, NumOrder", mResult, NumCounter.CompanyCode.Value, NumCounter.Code.Value) Then Return False
        If mResult.EOF Then Return False
        InitWithResult(mResult, ColExp)
        Return True
    End Function

    Public Function FindNextColExpUsingNumCounter(ByVal ColExp As GColExp) As Boolean
        If mResult Is Nothing OrElse mResult.EOF Then Return False
        mResult.MoveNext()
        If mResult.EOF Then Return False
        InitWithResult(mResult, ColExp)
        Return True
    End Function

    ''' <summary>The column exports numbered by the counter lose their counter.</summary>
    Public Function UnlinkAllColExpFromNumCounter(ByVal NumCounter As GNumCounter, ByVal GCommit As Boolean) As Boolean
        Dim Success As Boolean = True
        If GCommit Then Success = GGlobal.MDB.BeginTransaction
        If Success Then Success = GGlobal.MDB.ExecuteParamQuery("UPDATE ColExp SET NumCounter_Code=NULL WHERE CompanyCode=@p0 AND NumCounter_Code=@p1", NumCounter.CompanyCode.Value, NumCounter.Code.Value)
        If GCommit Then GGlobal.MDB.EndTransaction(Success)
        Return Success
    End Function

    ''' <summary>
    ''' Brings Val to the column's Length (0: as it is), filled with FillChar (a space by default)
    ''' on the left when Alignment is "R", else on the right. A value longer than Length is an
    ''' error (message 54/ERGEMFieldNotValid) and gives False.
    ''' </summary>
    Public Function FormatVal(ByVal ColExp As GColExp) As Boolean
        If ColExp.Length <= 0 Then Return True
        Dim Text As String = ColExp.Val.Value
        If Text.Length > ColExp.Length Then
            GGlobal.GGEXPI.Error.InitWithString(GGlobal.MMsg.GetGlobalErrMessage(GDeclaration.ERunGlobalErrMsg.ERGEMFieldNotValid), GBasic.GDeclaration.EErrorLevel.ERR_Fatal, "GMColExp", "FormatVal", ColExp.Line_Code.Value & " " & ColExp.NumOrder.ToString("00") & "=" & Text)
            Return False
        End If
        Dim Fill As Char = If(ColExp.FillChar.Value = "", " "c, ColExp.FillChar.Value(0))
        ColExp.Val.Value = If(ColExp.Alignment.Value = "R", Text.PadLeft(ColExp.Length, Fill), Text.PadRight(ColExp.Length, Fill))
        Return True
    End Function
End Class
