''' <summary>The members of GTicket that the DTA provider (003) uses: its external reference, unit, price group, support and look-ups.</summary>
Partial Public Class GTicket
    Public MinUnit As Integer
    Public ExternalRef As New GBasic.GBString
    Public PriceGroupCode As String = ""
    Public Printable As New GBasic.GBBoolean
    Public DepositAllowed As New GBasic.GBBoolean
    Public Support_CompanyCode As New GBasic.GBString
    Public Support_Code As New GBasic.GBString

    ''' <summary>True when the ticket was found in the reserved price group (web reservations).</summary>
    Public ReadOnly Property IsReservedPriceGroup As Boolean
        Get
            Return PriceGroupCode <> "" AndAlso PriceGroupCode = (New GDGlobal).GD.ReservedPriceGroup.Value
        End Get
    End Property

    ''' <summary>The tickets of an external reference, each with the price group that holds it (only PriceGroupCode when given).</summary>
    Public Shared Function FindByExternalRef(ByVal ExternalRef As Object, Optional ByVal PriceGroupCode As String = "") As GBasic.GGenericCollection(Of GTicket)
        Return GGData.Rows(Of GTicket)("SELECT t.*, p.PriceGroup_Code AS PriceGroupCode FROM Ticket t LEFT JOIN ParamTicket p ON p.Ticket_CompanyCode=t.CompanyCode AND p.Ticket_Code=t.Code AND p.Ticket_MinUnit=t.MinUnit WHERE t.ExternalRef=@p0 AND (@p1='' OR p.PriceGroup_Code=@p1)", GGData.Text(ExternalRef), If(PriceGroupCode, ""))
    End Function

    ''' <summary>The printing format of the support for this printer and format type in the price group.</summary>
    Public Function FindPrintingFormatInPG(ByVal PriceGroup As GPriceGroup, ByVal SupportCompanyCode As GBasic.GBString, ByVal SupportCode As GBasic.GBString, ByVal PrinterType As Integer, ByVal PFType As Integer, ByRef PrintingFormat As GPrintingFormat) As Boolean
        Dim found = GGData.Rows(Of GPrintingFormat)("SELECT * FROM PrintingFormat WHERE PriceGroup_CompanyCode=@p0 AND PriceGroup_Code=@p1 AND Support_CompanyCode=@p2 AND Support_Code=@p3 AND PrinterType=@p4 AND PFType=@p5", PriceGroup.CompanyCode.Value, PriceGroup.Code.Value, SupportCompanyCode.Value, SupportCode.Value, PrinterType, PFType)
        If found.Count = 0 Then Return False
        PrintingFormat = found(1)
        Return True
    End Function
End Class
