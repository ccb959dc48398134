Imports GBasic

''' <summary>The look-ups of GDataProxy that the DTA provider (003) uses: by ticket key, price group, customer type, more-info, company.</summary>
Partial Public Class GDataProxy
    ''' <summary>By code (and usage), or by a number: the minimum unit, or the code of that number (the import makes such codes).</summary>
    Public Shared Function GetTicket(ByVal Key As GTicketCodeUsage) As GTicket
        Dim found = GGData.Rows(Of GTicket)("SELECT * FROM Ticket WHERE CompanyCode=@p0 AND ((Code=@p1 OR (@p1='' AND MinUnit=@p2)) AND (@p2=0 OR MinUnit=@p2) OR @p1='' AND Code=CAST(@p2 AS TEXT))", Key.CompanyCode, Key.Code, Key.Usage)
        If found.Count = 0 Then Return Nothing
        Return found(1)
    End Function

    ''' <summary>The ticket as sold in the price group PriceGroup (its Code, CompanyCode), or Nothing.</summary>
    Public Shared Function GetTicket(ByVal PriceGroup As GCodeAndCompany, ByVal Key As GTicketCodeUsage) As GTicket
        Dim t As GTicket = GetTicket(Key)
        If t Is Nothing Then Return Nothing
        Dim inPG As GTicket = Nothing
        If Not (New GDGlobal).GD.FindTicketInPG(New GBString(PriceGroup.CompanyCode), New GBString(PriceGroup.Code), t.CompanyCode, t.Code, t.MinUnit, inPG) Then Return Nothing
        Return inPG
    End Function

    Public Shared Function GetPriceGroup(ByVal CompanyCode As GBString, ByVal Code As GBString) As GPriceGroup
        Dim found = GGData.Rows(Of GPriceGroup)("SELECT * FROM PriceGroup WHERE CompanyCode=@p0 AND Code=@p1", CompanyCode.Value, Code.Value)
        If found.Count = 0 Then Return Nothing
        Return found(1)
    End Function

    Public Shared Function GetCustomerType(ByVal CompanyCode As GBString, ByVal Code As GBString) As GCustomerType
        Dim c As New GCustomerType
        If Not c.Find(CompanyCode, Code) Then Return Nothing
        Return c
    End Function

    ''' <summary>By id "CompanyCode-Code".</summary>
    Public Shared Function GetCustomerType(ByVal Id As String) As GCustomerType
        Return GetCustomerType(New GBString(Id.Split("-"c)(0)), GGBasic.GetCodeFromId(Id))
    End Function

    Public Shared Function GetMoreInfo(ByVal CompanyCode As GBString, ByVal Code As GBString) As GMoreInfo
        Dim found = GGData.Rows(Of GMoreInfo)("SELECT * FROM MoreInfo WHERE CompanyCode=@p0 AND Code=@p1", CompanyCode.Value, Code.Value)
        If found.Count = 0 Then Return Nothing
        Return found(1)
    End Function

    Public Shared Function GetCompany(ByVal Code As String) As GCompany
        Dim c As GCompany = Nothing
        If Not (New GDGlobal).GD.FindCompany(New GBString(Code), c) Then Return Nothing
        Return c
    End Function
End Class
