''' <summary>
''' A ticket sold in a price group (table ParamTicket), by the external reference of the pair.
''' </summary>
Public Class GParamTicket
    Public PriceGroup_CompanyCode As New GBasic.GBString
    Public PriceGroup_Code As New GBasic.GBString
    Public Ticket_CompanyCode As New GBasic.GBString
    Public Ticket_Code As New GBasic.GBString
    Public Ticket_MinUnit As Integer
    Public ExternalRef As New GBasic.GBString

    Public Shared Function FindByExternalRef(ByVal ExternalRef As Object) As GBasic.GGenericCollection(Of GParamTicket)
        Return GGData.Rows(Of GParamTicket)("SELECT * FROM ParamTicket WHERE ExternalRef=@p0", GGData.Text(ExternalRef))
    End Function
End Class
