Imports GBasic

''' <summary>
''' Look-ups of tickets, validities and units in the main data base, by company and code.
''' </summary>
Partial Public Class GDataProxy
    ''' <summary>
    ''' Returns the result set still on its first row, or Nothing when the query fails or yields no
    ''' rows. Callers read only that current row.
    ''' </summary>
    Private Shared Function First(ByVal Sql As String) As GMDBResultSet
        Dim rs As GMDBResultSet = Nothing
        If (New GDGlobal).GD.ExecuteQueryWithResultNoNbr(Sql, rs) AndAlso Not rs.EOF Then Return rs
        Return Nothing
    End Function

    ''' <summary>The ticket of product Code with minimum unit MinUnit, or Nothing.</summary>
    Public Shared Function GetTicket(ByVal CompanyCode As GBString, ByVal Code As GBString, ByVal MinUnit As String) As GTicket
        ' MinUnit arrives as a String and is wrapped in a GBString so that its condition is built
        ' the same way as the other two.
        Dim rs As GMDBResultSet = First("SELECT * FROM Ticket WHERE CompanyCode" & CompanyCode.VBtoSQLEgal & " AND Code" & Code.VBtoSQLEgal & " AND MinUnit" & New GBString(MinUnit).VBtoSQLEgal)
        If rs Is Nothing Then Return Nothing
        Dim t As New GTicket
        ' Copies only these nine columns, by reflection onto same-named GTicket fields; other
        ' fields keep their defaults. A name here that is not a GBString field of GTicket fails at
        ' run time.
        For Each f As String In {"CompanyCode", "Code", "Label", "ProductType_CompanyCode", "ProductType_Code", "CustomerType_CompanyCode", "CustomerType_Code", "Unit_CompanyCode", "Unit_Code"}
            CType(GetType(GTicket).GetField(f).GetValue(t), GBString).SQLToVB(rs.rdoColumns(f).Value)
        Next
        Return t
    End Function

    Public Shared Function GetValidity(ByVal CompanyCode As GBString, ByVal Code As GBString, ByVal Usage As Integer) As GValidity
        ' Usage is appended as a plain number. Only Code and Label are filled in the returned
        ' GValidity.
        Dim rs As GMDBResultSet = First("SELECT Code, Label FROM Validity WHERE CompanyCode" & CompanyCode.VBtoSQLEgal & " AND Code" & Code.VBtoSQLEgal & " AND Usage=" & Usage)
        If rs Is Nothing Then Return Nothing
        Dim v As New GValidity
        v.Code.SQLToVB(rs.rdoColumns("Code").Value)
        v.Label.SQLToVB(rs.rdoColumns("Label").Value)
        Return v
    End Function

    Public Shared Function GetUnit(ByVal CompanyCode As GBString, ByVal Code As GBString) As GUnit
        ' As with GetValidity, only Code and Label of the unit are filled.
        Dim rs As GMDBResultSet = First("SELECT Code, Label FROM Unit WHERE CompanyCode" & CompanyCode.VBtoSQLEgal & " AND Code" & Code.VBtoSQLEgal)
        If rs Is Nothing Then Return Nothing
        Dim u As New GUnit
        u.Code.SQLToVB(rs.rdoColumns("Code").Value)
        u.Label.SQLToVB(rs.rdoColumns("Label").Value)
        Return u
    End Function
End Class
