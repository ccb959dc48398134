''' <summary>
''' The labels of a row (its table, company and code) in each language (table LocalizedLabel).
''' </summary>
Friend Class GLocalizedLabel
    ''' <summary>Removes the row's label in Language, or in every language when Language is Nothing.</summary>
    Friend Shared Function Delete(ByVal OwnerTable As String, ByVal CompanyCode As String, ByVal Code As String, ByVal Language As Object) As Boolean
        Return GGData.DataBase.Execute("DELETE FROM LocalizedLabel WHERE OwnerTable=@p0 AND CompanyCode=@p1 AND Code=@p2 AND (@p3 IS NULL OR Language=@p3)", OwnerTable, CompanyCode, Code, If(Language Is Nothing, Nothing, CInt(Language)))
    End Function

    Friend Shared Function AddNew(ByVal OwnerTable As String, ByVal CompanyCode As String, ByVal Code As String, ByVal Label As GLabelView) As Boolean
        Return GGData.DataBase.Execute("INSERT INTO LocalizedLabel (OwnerTable, CompanyCode, Code, Language, Label) VALUES (@p0, @p1, @p2, @p3, @p4)", OwnerTable, CompanyCode, Code, CInt(Label.Language), Label.Label)
    End Function
End Class
