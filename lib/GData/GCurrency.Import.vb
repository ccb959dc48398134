''' <summary>The members of GCurrency that the catalogue importer (004) uses: ISO code, company, external reference, add, update.</summary>
Partial Public Class GCurrency
    Public CodeIso As New GBasic.GBString
    Public CompanyCode As New GBasic.GBString
    ''' <summary>The contractor and ISO code the currency was imported from ("" when none was).</summary>
    Public ExternalRef As New GBasic.GBString

    Public Function AddNew(ByVal InTransaction As Boolean) As Boolean
        Return GGData.DataBase.Execute("INSERT INTO TCurrency (Code, Label, CodeAlpha, CodeIso, CompanyCode, ExternalRef, Format, Rate, CurrencyType) VALUES (@p0, @p1, @p2, @p3, @p4, @p5, @p6, 1, 0)", Code.Value, Label.Value, CodeAlpha.Value, CodeIso.Value, CompanyCode.Value, ExternalRef.Value, CFormat.Value)
    End Function

    ''' <summary>Writes the currency; the main currency of GDConfig becomes CurrencyType 1.</summary>
    Public Function Update(ByVal InTransaction As Boolean) As Boolean
        Dim IsMain As Boolean = Code.Value = (New GDGlobal).GD.GDConfig.MainCurrency_Code.Value
        If IsMain Then GGData.DataBase.Execute("UPDATE TCurrency SET CurrencyType=0 WHERE CurrencyType=1")
        Return GGData.DataBase.Execute("UPDATE TCurrency SET Label=@p1, CodeAlpha=@p2, CodeIso=@p3, ExternalRef=@p4, CurrencyType=CASE WHEN @p5 THEN 1 ELSE CurrencyType END WHERE Code=@p0", Code.Value, Label.Value, CodeAlpha.Value, CodeIso.Value, ExternalRef.Value, IsMain)
    End Function
End Class
