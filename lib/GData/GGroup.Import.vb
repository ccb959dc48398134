''' <summary>The members of GGroup that the catalogue importer (004) uses: add, update, link a ticket.</summary>
Partial Public Class GGroup
    Public GroupType_Code As New GBasic.GBString
    Public Label As New GBasic.GBString

    Public Function AddNew(ByVal InTransaction As Boolean) As Boolean
        ' Save with True adds a new TGroup row from this object's fields.
        Return GGData.DataBase.Save("TGroup", Me, True)
    End Function

    Public Function Update(ByVal InTransaction As Boolean) As Boolean
        ' Save with False rewrites the existing row matched on CompanyCode and Code.
        Return GGData.DataBase.Save("TGroup", Me, False, "CompanyCode", "Code")
    End Function

    ''' <summary>Puts the ticket in the group (once).</summary>
    Public Function LinkTicket(ByVal Ticket As GTicket, ByVal InTransaction As Boolean) As Boolean
        ' The NOT EXISTS guard makes a repeat call add no row; @p0 fills both company columns, and
        ' the check ignores Group_Type.
        Return GGData.DataBase.Execute("INSERT INTO GroupTicket (CompanyCode, Group_CompanyCode, Group_Type, Group_Code, Ticket_CompanyCode, Ticket_Code, Ticket_MinUnit) SELECT @p0, @p0, @p1, @p2, @p3, @p4, @p5 WHERE NOT EXISTS (SELECT 1 FROM GroupTicket WHERE Group_CompanyCode=@p0 AND Group_Code=@p2 AND Ticket_CompanyCode=@p3 AND Ticket_Code=@p4 AND Ticket_MinUnit=@p5)", CompanyCode.Value, GroupType_Code.Value, Code.Value, Ticket.CompanyCode.Value, Ticket.Code.Value, Ticket.MinUnit)
    End Function
End Class
