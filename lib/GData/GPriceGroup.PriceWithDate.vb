Partial Public Class GPriceGroup
    ''' <summary>
    ''' The price of Ticket for Usage in Currency on ADate (the Price row whose StartDate..EndDate
    ''' holds it); False when there is none. WithTax False: the price as stored.
    ''' </summary>
    Public Function FindPriceWithDate(ByVal Ticket As GTicket, ByVal Usage As Integer, ByVal Currency As GBasic.GBString, ByVal ADate As GBasic.GBDate, ByRef Price As GBasic.GBDouble, ByVal WithTax As Boolean) As Boolean
        Dim Rows = GGData.DataBase.Query("SELECT Price FROM Price WHERE CompanyCode=@p0 AND PriceGroup_Code=@p1 AND Ticket_Code=@p2 AND Ticket_MinUnit=@p3 AND Usage=@p4 AND Currency_Code=@p5 AND date(StartDate)<=date(@p6) AND date(EndDate)>=date(@p6)",
            CompanyCode.Value, Code.Value, Ticket.Code.Value, Ticket.MinUnit, Usage, Currency.Value, ADate.Value)
        If Rows.Count = 0 Then Return False
        Price.Value = Convert.ToDouble(Rows(0)("Price"))
        Return True
    End Function
End Class
