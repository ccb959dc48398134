''' <summary>The members of GGData that the DTA provider (003) reads: its company, the reserved price group, the end-date setting, tickets of a price group.</summary>
Partial Public Class GGData
    ''' <summary>The price group kept for reserved tickets.</summary>
    Public ReservedPriceGroup As New GBasic.GBString

    ''' <summary>The rows of Sql (parameters @p0, @p1...) as T, keyed by their position.</summary>
    Friend Shared Function Rows(Of T As New)(ByVal Sql As String, ByVal ParamArray Values() As Object) As GBasic.GGenericCollection(Of T)
        Dim Items As New GBasic.GGenericCollection(Of T)
        If DataBase Is Nothing Then Return Items
        For Each Row In DataBase.Query(Sql, Values)
            Dim Item As New T
            GDDataBase.Fill(Row, Item)
            Items.Add(Item, CStr(Items.Count + 1))
        Next
        Return Items
    End Function

    Friend Shared Function Text(ByVal Value As Object) As String
        If TypeOf Value Is GBasic.GBString Then Return CType(Value, GBasic.GBString).Value
        Return CStr(Value)
    End Function

    ''' <summary>The ticket of the price group, with its price group code set. False when the group does not hold it.</summary>
    Public Function FindTicketInPG(ByVal PGCompanyCode As GBasic.GBString, ByVal PGCode As GBasic.GBString, ByVal TicketCompanyCode As GBasic.GBString, ByVal TicketCode As GBasic.GBString, ByVal MinUnit As Integer, ByRef Ticket As GTicket) As Boolean
        Dim found = Rows(Of GTicket)("SELECT t.*, p.PriceGroup_Code AS PriceGroupCode FROM Ticket t JOIN ParamTicket p ON p.Ticket_CompanyCode=t.CompanyCode AND p.Ticket_Code=t.Code AND p.Ticket_MinUnit=t.MinUnit WHERE p.PriceGroup_CompanyCode=@p0 AND p.PriceGroup_Code=@p1 AND t.CompanyCode=@p2 AND t.Code=@p3 AND t.MinUnit=@p4", PGCompanyCode.Value, PGCode.Value, TicketCompanyCode.Value, TicketCode.Value, MinUnit)
        If found.Count = 0 Then Return False
        Ticket = found(1)
        Return True
    End Function
End Class
