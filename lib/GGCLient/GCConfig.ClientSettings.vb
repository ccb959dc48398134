''' <summary>
''' A company's client settings of table CConfig: keep a sale history, and how clients are identified.
''' Properties, so that the [Lists] reading of the fields leaves them alone.
''' </summary>
Partial Public Class GCConfig
    Public Property SaleHisto As New GBasic.GBBoolean
    Public Property IdClient As GDeclaration.EIDClient

    Public Function Find(ByVal CompanyCode As GBasic.GBString) As Boolean
        Dim rs As GBasic.GMDBResultSet = Nothing
        If Not (New GData.GDGlobal).GD.MDB.ExecuteParamQueryWithResult("SELECT SaleHisto, IdClient FROM CConfig WHERE CompanyCode=@p0", rs, CompanyCode.Value) OrElse rs.EOF Then Return False
        SaleHisto.SQLToVB(rs.rdoColumns("SaleHisto").Value)
        IdClient = CType(CInt(rs.rdoColumns("IdClient").Value), GDeclaration.EIDClient)
        Return True
    End Function
End Class
