''' <summary>The members of GGData that the catalogue importer (004) uses: language codes, currency look-up.</summary>
Partial Public Class GGData
    ''' <summary>The two-letter code of a language.</summary>
    Public Function GetLanguageString(ByVal Language As GDeclaration.EListLanguage) As String
        Return {"fr", "en", "de", "it"}(Language)
    End Function

    Public Function FindCurrencyByCodeIso(ByVal CodeIso As GBasic.GBString, ByRef Currency As GCurrency) As Boolean
        Dim rs As GBasic.GMDBResultSet = Nothing
        If Not MDB.ExecuteQueryWithResultNoNbr("SELECT * FROM TCurrency WHERE CodeIso" & CodeIso.VBtoSQLEgal, rs) OrElse rs.EOF Then Return False
        Currency = New GCurrency
        Currency.Read(rs)
        Currency.CodeIso.Value = CodeIso.Value
        Return True
    End Function
End Class
