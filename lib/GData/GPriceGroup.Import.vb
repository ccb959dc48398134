''' <summary>The members of GPriceGroup that the catalogue importer (004) uses: add, labels per language.</summary>
Partial Public Class GPriceGroup
    ''' <summary>Sells the ticket in the group (ParamTicket) at Price in the currency, from today to the season's end.</summary>
    Public Function AddTicket(ByVal Ticket As GTicket, ByVal Price As Double, ByVal CurrencyCode As String) As Boolean
        Dim Config As GGDConfig = (New GDGlobal).GD.GDConfig
        ' The old ParamTicket and Price rows for this pair are removed first, so re-adding a
        ' ticket replaces its price rather than adding a second one; these results are not
        ' checked.
        GGData.DataBase.Execute("DELETE FROM ParamTicket WHERE PriceGroup_CompanyCode=@p0 AND PriceGroup_Code=@p1 AND Ticket_CompanyCode=@p2 AND Ticket_Code=@p3 AND Ticket_MinUnit=@p4", CompanyCode.Value, Code.Value, Ticket.CompanyCode.Value, Ticket.Code.Value, Ticket.MinUnit)
        ' Price rows carry no ticket company, so this matches on the price group company, group
        ' code, ticket code and unit.
        GGData.DataBase.Execute("DELETE FROM Price WHERE CompanyCode=@p0 AND PriceGroup_Code=@p1 AND Ticket_Code=@p2 AND Ticket_MinUnit=@p3", CompanyCode.Value, Code.Value, Ticket.Code.Value, Ticket.MinUnit)
        ' AndAlso writes the price only when the ParamTicket row went in. Usage gets MinUnit (@p3
        ' twice). When the configured end date is Date.MinValue, the price runs from today to the
        ' same day next year.
        Return GGData.DataBase.Execute("INSERT INTO ParamTicket (PriceGroup_CompanyCode, PriceGroup_Code, Ticket_CompanyCode, Ticket_Code, Ticket_MinUnit) VALUES (@p0, @p1, @p2, @p3, @p4)", CompanyCode.Value, Code.Value, Ticket.CompanyCode.Value, Ticket.Code.Value, Ticket.MinUnit) _
            AndAlso GGData.DataBase.Execute("INSERT INTO Price (CompanyCode, PriceGroup_Code, Ticket_Code, Ticket_MinUnit, Usage, Currency_Code, StartDate, EndDate, Price) VALUES (@p0, @p1, @p2, @p3, @p3, @p4, @p5, @p6, @p7)", CompanyCode.Value, Code.Value, Ticket.Code.Value, Ticket.MinUnit, CurrencyCode, Date.Today, If(Config.EndDate.Value = Date.MinValue, Date.Today.AddYears(1), Config.EndDate.Value), Price)
    End Function

    ''' <summary>
    ''' The first matching row fills this object; when none matches it keeps its values. The ByRef
    ''' codes are only read.
    ''' </summary>
    Public Function Find(ByRef CompanyCode As GBasic.GBString, ByRef Code As GBasic.GBString) As Boolean
        Dim found = GGData.DataBase.Query("SELECT * FROM PriceGroup WHERE CompanyCode=@p0 AND Code=@p1", CompanyCode.Value, Code.Value)
        If found.Count = 0 Then Return False
        GDDataBase.Fill(found(0), Me)
        Return True
    End Function

    Public Function AddNew(ByRef IsNew As Boolean) As Boolean
        ' IsNew is set before the save, so it is True even when Save fails.
        IsNew = True
        Return GGData.DataBase.Save("PriceGroup", Me, True)
    End Function

    Public Function DeleteLocalizedLabel(ByVal Language As GDeclaration.EListLanguage, ByVal InTransaction As Boolean) As Boolean
        ' Removes only the label in Language for this price group.
        Return GLocalizedLabel.Delete("PriceGroup", CompanyCode.Value, Code.Value, Language)
    End Function

    Public Function DeleteLocalizedLabels(ByVal InTransaction As Boolean) As Boolean
        ' Nothing as the language removes the group's labels in every language.
        Return GLocalizedLabel.Delete("PriceGroup", CompanyCode.Value, Code.Value, Nothing)
    End Function

    Public Function AddNewLocalizedLabel(ByVal Label As GLabelView, ByVal InTransaction As Boolean) As Boolean
        ' Inserts without checking for an existing label in that language, so replacing one means
        ' calling DeleteLocalizedLabel first.
        Return GLocalizedLabel.AddNew("PriceGroup", CompanyCode.Value, Code.Value, Label)
    End Function
End Class
