''' <summary>One product of a sale: what was sold and what was issued of it.</summary>
Public Class GSaleOpe
    ''' <summary>
    ''' Raised by one in AddIssued for each issued unit. Amount and VAT use it when bAll is False.
    ''' </summary>
    Public NumberOfPrintedTickets As Integer
    Public ProductCode As String = ""
    Public ProductUsage As Short
    Public ProductLabel As String = ""
    Public TaxRate As Double
    Public ProductUnitPrice As Decimal
    Public bWithCaution As Boolean
    Public CautionCode As String = ""
    Public CautionUsage As Short
    Public CautionLabel As String = ""
    Public CautionTaxRate As Double
    Public CautionPrice As Decimal
    Public Client As GClientInfo
    Public IsPrintable As Boolean
    Public TicketNumbers As Integer() = {}
    ''' <summary>
    ''' Stay Nothing until a unit is issued with a UTID. The two arrays grow together, so index i of
    ''' each belongs to the same unit.
    ''' </summary>
    Public UTIDs As String()
    Public UPIDs As String()
    Friend Info As GTicketInfo
    ''' <summary>Units sold.</summary>
    Friend Quantity As Integer

    Friend Sub New(ByVal ti As GTicketInfo, ByVal ValidityDate As Date)
        Info = ti
        ProductCode = ti.TicketCode
        ProductUsage = ti.Usage
        ProductLabel = ti.Label
        TaxRate = ti.TaxRate
        ' PriceAt gives 0 when no price row covers the date, so a product can start with a zero
        ' price until UpdateDynamicPrice corrects it or fails.
        ProductUnitPrice = ti.PriceAt(ValidityDate)
        IsPrintable = ti.Printable
        ' Without a deposit ticket, bWithCaution stays False and CautionPrice stays 0, which
        ' leaves Amount and VAT unaffected.
        Dim c As GTicketInfo = ti.Caution
        If c IsNot Nothing Then
            bWithCaution = True
            CautionCode = c.TicketCode : CautionUsage = c.Usage : CautionLabel = c.Label
            CautionTaxRate = c.TaxRate : CautionPrice = c.PriceAt(ValidityDate)
        End If
    End Sub

    Friend Function Amount(ByVal bAll As Boolean) As Decimal
        ' Counts sold units when bAll is True, printed units otherwise. With 3 sold, 2 printed, a
        ' price of 10 and a deposit of 2, the result is 36 or 24.
        Return If(bAll, Quantity, NumberOfPrintedTickets) * (ProductUnitPrice + CautionPrice)
    End Function

    Friend Function VAT(ByVal bAll As Boolean) As Decimal
        Dim n As Integer = If(bAll, Quantity, NumberOfPrintedTickets)
        ' Prices include tax, so the VAT part is price × rate / (100 + rate). For 2 units at 12.00
        ' and 20%, that is 2 × 12 × 20 / 120 = 4.00. Rounding to 2 places happens once, on the
        ' total, using Decimal's default to-even rounding.
        Return Math.Round(n * (ProductUnitPrice * CDec(TaxRate) / (100 + CDec(TaxRate)) + CautionPrice * CDec(CautionTaxRate) / (100 + CDec(CautionTaxRate))), 2)
    End Function

    Friend Sub AddIssued(ByVal Number As Integer, ByVal UTID As String, ByVal UPID As String)
        NumberOfPrintedTickets += 1
        TicketNumbers = TicketNumbers.Concat({Number}).ToArray()
        If UTID IsNot Nothing Then
            ' If(UTIDs, {}) starts from an empty array the first time, while the field is still
            ' Nothing.
            UTIDs = If(UTIDs, {}).Concat({UTID}).ToArray()
            UPIDs = If(UPIDs, {}).Concat({UPID}).ToArray()
        End If
    End Sub
End Class
