''' <summary>
''' A group of tickets (table TGroup, its tickets in GroupTicket), by its external reference.
''' </summary>
Public Class GGroup
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public ExternalRef As New GBasic.GBString

    Public Shared Function FindByExternalRef(ByVal ExternalRef As Object) As GBasic.GGenericCollection(Of GGroup)
        Return GGData.Rows(Of GGroup)("SELECT * FROM TGroup WHERE ExternalRef=@p0", GGData.Text(ExternalRef))
    End Function

    ''' <summary>Adds the group's tickets to Keys, by ticket key (company, code, usage).</summary>
    Public Sub GetIncludedTickets(ByVal Keys As Dictionary(Of GBasic.GTicketCodeUsage, GTicket))
        For Each t As GTicket In GGData.Rows(Of GTicket)("SELECT t.* FROM Ticket t JOIN GroupTicket g ON g.Ticket_CompanyCode=t.CompanyCode AND g.Ticket_Code=t.Code AND g.Ticket_MinUnit=t.MinUnit WHERE g.Group_CompanyCode=@p0 AND g.Group_Code=@p1", CompanyCode.Value, Code.Value)
            Keys(New GBasic.GTicketCodeUsage(t.CompanyCode.Value, t.Code.Value, t.MinUnit)) = t
        Next
    End Sub
End Class
