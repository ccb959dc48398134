''' <summary>
''' A company's client settings (table CConfig): keep a sale history, and how clients are identified.
''' </summary>
Public Class GCConfig
    Public CompanyCode As New GBasic.GBString
    Public SaleHisto As New GBasic.GBBoolean
    Public IdClient As GDeclaration.EIDClient

    Public Function Find(ByVal CompanyCode As GBasic.GBString) As Boolean
        Dim Rows = GGGCLient.DataBase.Query("SELECT * FROM CConfig WHERE CompanyCode=@p0", CompanyCode.Value)
        If Rows.Count <> 1 Then Return False
        GCDataBase.Fill(Rows(0), Me)
        Return True
    End Function
End Class
