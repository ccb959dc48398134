''' <summary>
''' A ticket of the data model for one usage (number of units) in one price group: its labels,
''' prices by validity date, link tickets and sale period.
''' </summary>
Public Class GTicketInfo
    Public TicketCode As String
    Public Usage As Short
    Public ProductCategoryCode As String
    Public ConsumerCategoryCode As String
    Public ValidityCategoryCode As String
    Public PriceGroupCode As String
    Public Label As String
    Public TaxRate As Double
    Public IsWithPhoto As Boolean
    Public Printable As Boolean
    Private ProductLabel, ConsumerLabel, UnitLabel, CautionCode As String
    ''' <summary>
    ''' Kept as raw column values, so a Null sale bound stays DBNull and means no limit in
    ''' IsTicketOKForSale.
    ''' </summary>
    Private StartSale, EndSale As Object
    ''' <summary>A price set by the sale itself (pay later: the credit to reload).</summary>
    Friend FixedPrice As Decimal?
    Private ReadOnly Aut As GGAutomat

    Friend Sub New(ByVal Aut As GGAutomat, ByVal rs As GBasic.GMDBResultSet)
        Me.Aut = Aut
        ' Text columns go through ColumnText, so Null becomes "". Usage uses CShort, which throws
        ' InvalidCastException on a Null.
        TicketCode = ColumnText(rs("Code").Value) : Usage = CShort(rs("Usage").Value) : Label = ColumnText(rs("Label").Value)
        ProductCategoryCode = ColumnText(rs("ProductType_Code").Value) : ConsumerCategoryCode = ColumnText(rs("CustomerType_Code").Value)
        ValidityCategoryCode = ColumnText(rs("Unit_Code").Value) : PriceGroupCode = ColumnText(rs("PriceGroup_Code").Value)
        ProductLabel = ColumnText(rs("ProductLabel").Value) : ConsumerLabel = ColumnText(rs("CustomerLabel").Value) : UnitLabel = ColumnText(rs("UnitLabel").Value)
        ' Null defaults: a tax rate of 0, no photo, and printable.
        TaxRate = If(IsDBNull(rs("TaxRate").Value), 0, CDbl(rs("TaxRate").Value))
        IsWithPhoto = Not IsDBNull(rs("WithPhoto").Value) AndAlso CBool(rs("WithPhoto").Value)
        Printable = IsDBNull(rs("Printable").Value) OrElse CBool(rs("Printable").Value)
        StartSale = rs("StartSale").Value : EndSale = rs("EndSale").Value : CautionCode = ColumnText(rs("Caution_Code").Value)
    End Sub

    ''' <summary>A column's value as text; Null gives "".</summary>
    Friend Shared Function ColumnText(ByVal v As Object) As String
        ' Nothing is treated like DBNull. Any other value is converted with CStr.
        Return If(IsDBNull(v) OrElse v Is Nothing, "", CStr(v))
    End Function

    Public Function GetProductLabel(ByVal Lang As GDeclaration.ELanguageAutomat) As String
        ' Lang is ignored by this getter and the ones below: every language gets the same stored
        ' label.
        Return Label
    End Function
    Public Function GetProductCategoryLabel(ByVal Lang As GDeclaration.ELanguageAutomat) As String
        Return ProductLabel
    End Function
    Public Function GetConsumerCategoryLabel(ByVal Lang As GDeclaration.ELanguageAutomat) As String
        Return ConsumerLabel
    End Function
    Public Function GetValidityCategoryLabel(ByVal Lang As GDeclaration.ELanguageAutomat) As String
        Return UnitLabel
    End Function
    Public Function GetValidityLabel(ByVal Lang As GDeclaration.ELanguageAutomat) As String
        ' Usage 3 with UnitLabel "days" gives "3 days".
        Return Usage & " " & UnitLabel
    End Function

    ''' <summary>The deposit ticket sold with this one (Caution_Code), if any.</summary>
    Friend ReadOnly Property Caution() As GTicketInfo
        Get
            If CautionCode = "" Then Return Nothing
            ' Queried again on every access. The lookup stays in this ticket's price group and
            ' takes the first match. Nothing is returned when there is no Caution_Code or no
            ' matching ticket.
            Return Aut.FindTickets(PriceGroupCode, CautionCode).FirstOrDefault()
        End Get
    End Property

    ''' <summary>The price for a validity date (Price rows whose StartDate..EndDate holds it).</summary>
    Friend Function FindPrice(ByVal ValidityDate As Date, ByRef Amount As Decimal) As Boolean
        ' A fixed price answers for every date without querying the Price table.
        If FixedPrice.HasValue Then Amount = FixedPrice.Value : Return True
        Dim rs As GBasic.GMDBResultSet = Aut.Query("SELECT Price, StartDate, EndDate FROM Price WHERE CompanyCode=@p0 AND Ticket_Code=@p1 AND Usage=@p2 AND PriceGroup_Code=@p3", Aut.Cfg.CompanyCode, TicketCode, Usage, PriceGroupCode)
        While rs IsNot Nothing AndAlso Not rs.EOF
            ' A Null StartDate or EndDate leaves that side open. Bounds are inclusive and compare
            ' dates only, ignoring time of day. The query has no ORDER BY, so when ranges overlap,
            ' whichever matching row comes first wins.
            If (IsDBNull(rs("StartDate").Value) OrElse CDate(rs("StartDate").Value).Date <= ValidityDate.Date) AndAlso (IsDBNull(rs("EndDate").Value) OrElse CDate(rs("EndDate").Value).Date >= ValidityDate.Date) Then
                Amount = CDec(rs("Price").Value)
                Return True
            End If
            rs.MoveNext()
        End While
        ' Amount is left unchanged on failure, so callers see whatever value they passed in.
        Return Aut.SetError("No price for " & TicketCode & Usage & " on " & ValidityDate.ToShortDateString)
    End Function

    Friend Function PriceAt(ByVal ValidityDate As Date) As Decimal
        Dim p As Decimal
        ' The result of FindPrice is dropped. The error is still set, but the caller gets 0.
        FindPrice(ValidityDate, p)
        Return p
    End Function

    Public Function GetUnitPriceWithCaution(ByVal ValidityDate As Date) As Decimal
        Dim c As GTicketInfo = Caution
        ' A missing deposit ticket adds 0, and so does a deposit with no price for the date.
        Return PriceAt(ValidityDate) + If(c Is Nothing, 0D, c.PriceAt(ValidityDate))
    End Function

    ''' <summary>Price of Quantity tickets with their deposit, and with the mandatory link tickets.</summary>
    Public Function GetPriceWithLinkTickets(ByVal ValidityDate As Date, ByVal Quantity As Integer, ByRef PriceWithLT As Double, ByRef Price As Double) As Boolean
        Dim p As Decimal
        ' The main price is checked explicitly because PriceAt hides failures. A deposit with no
        ' price still silently counts as 0.
        If Not FindPrice(ValidityDate, p) Then Return False
        ' With a price of 10, a deposit of 2 and Quantity 3, Price is 36. A mandatory link at 5
        ' with LinkQuantity 2 then adds 5 × 2 × 3, for a PriceWithLT of 66. The Decimal totals are
        ' converted to Double.
        Price = CDbl(GetUnitPriceWithCaution(ValidityDate) * Quantity)
        PriceWithLT = Price
        For Each lt As GLinkTicketInfo In GetAdditionalProducts()
            ' Optional links are left out, matching what the GSaleInfo constructor adds to a sale
            ' by default.
            If lt.LinkOptional Then Continue For
            If Not lt.TicketInfo.FindPrice(ValidityDate, p) Then Return False
            PriceWithLT += CDbl(lt.TicketInfo.GetUnitPriceWithCaution(ValidityDate) * lt.LinkQuantity * Quantity)
        Next
        Return True
    End Function

    Public Function CheckPrintingFormat() As Boolean
        ' Non-printable tickets pass whatever printer is present.
        If Printable AndAlso Not Aut.CanPrint Then Return Aut.SetError("No ticket printer for " & TicketCode)
        Return True
    End Function

    Public Function GetAdditionalProducts() As GLinkTicketInfo()
        Dim l As New List(Of GLinkTicketInfo)
        Dim rs As GBasic.GMDBResultSet = Aut.Query("SELECT Link_Code, Link_Usage, LinkQuantity, LinkOptional FROM LinkTicket WHERE CompanyCode=@p0 AND Ticket_Code=@p1 AND Usage=@p2", Aut.Cfg.CompanyCode, TicketCode, Usage)
        While rs IsNot Nothing AndAlso Not rs.EOF
            ' The link ticket is searched in this ticket's price group with the link's own usage.
            ' Rows with no matching ticket are skipped silently. A Null in Link_Usage,
            ' LinkQuantity or LinkOptional makes the conversion throw.
            Dim ti As GTicketInfo = Aut.FindTickets(PriceGroupCode, ColumnText(rs("Link_Code").Value), CShort(rs("Link_Usage").Value)).FirstOrDefault()
            If ti IsNot Nothing Then l.Add(New GLinkTicketInfo With {.TicketInfo = ti, .LinkQuantity = CInt(rs("LinkQuantity").Value), .LinkOptional = CBool(rs("LinkOptional").Value)})
            rs.MoveNext()
        End While
        Return l.ToArray()
    End Function

    ''' <summary>On sale at Now (StartSale..EndSale) and priced for the validity date.</summary>
    Public Function IsTicketOKForSale(ByVal Now As Date, ByVal ValidityDate As Date) As Boolean
        ' Sale bounds compare full date and time, unlike the date-only price ranges. A Now equal
        ' to StartSale or EndSale is still on sale.
        If Not IsDBNull(StartSale) AndAlso Now < CDate(StartSale) Then Return Aut.SetError(TicketCode & " is not on sale before " & CDate(StartSale).ToShortDateString)
        If Not IsDBNull(EndSale) AndAlso Now > CDate(EndSale) Then Return Aut.SetError(TicketCode & " is no longer on sale")
        Dim p As Decimal
        ' The price is checked for the validity date, not for Now, so a ticket on sale today can
        ' still fail for a later date that has no price.
        Return FindPrice(ValidityDate, p)
    End Function
End Class
