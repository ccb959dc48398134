''' <summary>
''' One ticket of the sale (its main product and link tickets) from PrepareSale to its issue:
''' StartIssuing sends each printable unit to the ticket printer (the main one of a key card's
''' reload, extension or pay later goes on the card), UpdateIssuing polls it.
''' </summary>
Public Class GSaleInfo
    Public ReadOnly TicketInfo As GTicketInfo
    Public ReadOnly Context As GDeclaration.EContext
    Public ReadOnly ValidityDate As Date
    Public Quantity As Integer
    Public Photo As String
    Private ReadOnly Main As GSaleOpeMain
    Private ReadOnly Aut As GGAutomat
    ''' <summary>
    ''' One entry per unit still to print, so an operation with Quantity 3 appears three times, in
    ''' the order of Operations().
    ''' </summary>
    Private Pending As New List(Of GSaleOpe)
    Private Request As GDevice.GRequest
    Private RequestOpe As GSaleOpe
    ''' <summary>
    ''' Passed to MakeRequest for the unit in flight, then stored on the operation when it finishes.
    ''' On failure, UTID is the serial number reported as blocked.
    ''' </summary>
    Private UTID, UPID As String
    Private Number As Integer
    Private ErrorDetail As New GPrintErrorDetail

    Friend Sub New(ByVal Aut As GGAutomat, ByVal Ticket As GTicketInfo, ByVal Context As GDeclaration.EContext, ByVal ValidityDate As Date)
        Me.Aut = Aut : TicketInfo = Ticket : Me.Context = Context : Me.ValidityDate = ValidityDate
        Main = New GSaleOpeMain(Ticket, ValidityDate)
        ' Only mandatory links are added here. Optional ones join the sale only through
        ' AddLinkTicket.
        For Each lt As GLinkTicketInfo In Ticket.GetAdditionalProducts()
            If Not lt.LinkOptional Then AddLinkTicket(lt)
        Next
    End Sub

    Public Sub AddLinkTicket(ByVal Link As GLinkTicketInfo)
        ' A link added after Validate keeps Quantity 0 until Validate runs again, so it issues
        ' nothing and adds nothing to the amounts.
        Main.StatusAdditionalProducts = Main.StatusAdditionalProducts.Concat({New GSaleOpeLink(Link, ValidityDate)}).ToArray()
    End Sub

    ''' <summary>Puts Quantity tickets (and their links) in the sale.</summary>
    Public Function Validate(ByVal Quantity As Integer) As Boolean
        ' Rejects zero or negative quantities and leaves the sale unchanged, returning whatever
        ' SetError returns.
        If Quantity < 1 Then Return Aut.SetError("Quantity must be at least 1")
        Me.Quantity = Quantity
        Main.Quantity = Quantity
        For Each l As GSaleOpeLink In Main.StatusAdditionalProducts
            ' Each link's quantity scales with the main quantity: 2 tickets with LinkQuantity 3
            ' give 6 link units.
            l.Quantity = Quantity * l.LinkQuantity
        Next
        Return Aut.AddSaleOperation(Me)
    End Function

    ''' <summary>Reads the prices again, as they stand now, for the validity date.</summary>
    Public Function UpdateDynamicPrice() As Boolean
        For Each o As GSaleOpe In Operations()
            ' o.ProductUnitPrice is a field, so it is passed by reference and updated in place.
            ' Stops at the first operation with no price. Operations before it keep their new
            ' prices, and the failing one keeps its old price, because FindPrice assigns only on
            ' success.
            If Not o.Info.FindPrice(ValidityDate, o.ProductUnitPrice) Then Return False
        Next
        Return True
    End Function

    Friend Function Operations() As GSaleOpe()
        ' Main comes first, then the links in the order they were added. Pending, and so the
        ' printing, follows this order.
        Return New GSaleOpe() {Main}.Concat(Main.StatusAdditionalProducts).ToArray()
    End Function

    Public Function GetStatusMainProduct() As GSaleOpeMain
        Return Main
    End Function

    Public Function GetPrintErrorDetail() As GPrintErrorDetail
        Return ErrorDetail
    End Function

    Public Function StartIssuing() As GDeclaration.EStatePrintTicket
        ' In no-print mode, everything is issued through the automat and DONE is returned, not
        ' COMPLETED. Pending and Request are left untouched.
        If Aut.NoPrint Then
            Aut.IssueAllWithoutPrinting()
            Return GDeclaration.EStatePrintTicket.DONE
        End If
        Pending.Clear()
        For Each o As GSaleOpe In Operations()
            ' Only units not yet recorded as printed are counted. With Quantity 3 and one printed,
            ' the loop runs twice, so a new call after an error skips what already came out.
            For i As Integer = o.NumberOfPrintedTickets + 1 To o.Quantity
                ' The main product of a reload, extension or pay later is never queued, nor is any
                ' non-printable product. Each such unit goes to IssueUnprinted, one call per unit.
                If o.IsPrintable AndAlso Not (o Is Main AndAlso {GDeclaration.EContext.Reload, GDeclaration.EContext.Extension, GDeclaration.EContext.PayLater}.Contains(Context)) Then Pending.Add(o) Else Aut.IssueUnprinted(Me, o)
            Next
        Next
        Return NextPrint()
    End Function

    Friend Sub IssueWithoutPrinting()
        For Each o As GSaleOpe In Operations()
            ' Uses the same range as StartIssuing, but every unit goes to IssueUnprinted,
            ' printable or not.
            For i As Integer = o.NumberOfPrintedTickets + 1 To o.Quantity
                Aut.IssueUnprinted(Me, o)
            Next
        Next
    End Sub

    Private Function NextPrint() As GDeclaration.EStatePrintTicket
        ' Also the result when nothing was printable.
        If Pending.Count = 0 Then Return GDeclaration.EStatePrintTicket.COMPLETED
        RequestOpe = Pending(0)
        ' Removed before sending, so a unit whose request fails is not sent again by a later
        ' NextPrint.
        Pending.RemoveAt(0)
        Request = Aut.MakeRequest(Me, RequestOpe, Number, UTID, UPID)
        Dim s As GDevice.GDeclaration.ERequestStatus = Aut.Printer.Edit(Request, "")
        ' Only these two statuses count as a refusal. Any other status from Edit is taken as
        ' accepted, and UpdateIssuing then polls it.
        If s = GDevice.GDeclaration.ERequestStatus.EPrintError OrElse s = GDevice.GDeclaration.ERequestStatus.EPrinterCouldNotPrint Then Return Fail(s)
        Return GDeclaration.EStatePrintTicket.IN_PROGRESS
    End Function

    Public Function UpdateIssuing() As GDeclaration.EStatePrintTicket
        ' Nothing is in flight after completion or after Fail, so a call at that point reports
        ' COMPLETED.
        If Request Is Nothing Then Return GDeclaration.EStatePrintTicket.COMPLETED
        Dim s As GDevice.GDeclaration.ERequestStatus = Aut.Printer.GetStatus()
        Select Case s
            Case GDevice.GDeclaration.ERequestStatus.EPrintFinished
                ' A unit is recorded as issued only here, once the printer reports it finished.
                ' The next queued unit is then sent.
                RequestOpe.AddIssued(Number, UTID, UPID)
                Request = Nothing
                Return NextPrint()
            Case GDevice.GDeclaration.ERequestStatus.EPrintError, GDevice.GDeclaration.ERequestStatus.EPrinterCouldNotPrint
                Return Fail(s)
        End Select
        ' For any other status the print is still running. The short sleep paces a caller that
        ' polls in a loop.
        Threading.Thread.Sleep(20)
        Return GDeclaration.EStatePrintTicket.IN_PROGRESS
    End Function

    ''' <summary>The ticket that failed is not issued; its access-control serial number is to be blocked.</summary>
    Private Function Fail(ByVal s As GDevice.GDeclaration.ERequestStatus) As GDeclaration.EStatePrintTicket
        ' ErrorCode is the status's enum value. Only the unit in flight is listed as blocked, and
        ' only when it got a UTID. Units still in Pending are not sent, and the next StartIssuing
        ' clears the queue and rebuilds it from the printed counts.
        ErrorDetail = New GPrintErrorDetail With {.ErrorCode = CInt(s), .SerialNumber = Request.SerialNumber.Value, .BlockedSerialNumbers = If(UTID Is Nothing, New String() {}, {UTID})}
        Aut.SetError("Printer: " & s.ToString & If(Request.StatusText <> "", " " & Request.StatusText, ""))
        ' Clearing Request stops UpdateIssuing from polling a request that has already failed.
        Request = Nothing
        Return GDeclaration.EStatePrintTicket.ERROR
    End Function
End Class
