''' <summary>
''' A column export of a line: what it holds (RefInfo_Code), its value, its place (NumOrder),
''' its format (Length, Alignment "L" or "R", FillChar) and the counter that numbers it.
''' </summary>
Friend Class GColExp
    Public CompanyCode As New GBasic.GBString
    Public Line_Code As New GBasic.GBString
    Public NumOrder As Integer
    Public Visible As New GBasic.GBBoolean(True)
    Public Val As New GBasic.GBString
    Public RefInfo_Code As GDeclaration.ERefInfoCode
    Public NumCounter_Code As New GBasic.GBString
    Public Length As Integer
    Public Alignment As New GBasic.GBString
    Public FillChar As New GBasic.GBString

    ''' <summary>
    ''' Replaces Val by its translation in ColExpTranslation when the column has one for it;
    ''' False when the table can't be read.
    ''' </summary>
    Public Function Translate() As Boolean
        Dim Result As GBasic.GMDBResultSet = Nothing
        If Not GGlobal.MDB.ExecuteParamQueryWithResult("SELECT Target FROM ColExpTranslation WHERE CompanyCode=@p0 AND Line_Code=@p1 AND NumOrder=@p2 AND Source=@p3",
                                                       Result, CompanyCode.Value, Line_Code.Value, NumOrder, Val.Value) Then Return False
        If Not Result.EOF Then Val.SQLToVB(Result.rdoColumns("Target").Value)
        Return True
    End Function
End Class
