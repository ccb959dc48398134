''' <summary>
''' Builds a plain-text sales receipt from the automat's transaction totals and GGlobal.ETickets.
''' PrepareReceipt writes a summary, then, through AppendSaleOpe, each ticket's main sale operation
''' followed by its additional products. A DUPLICATES section follows, with one block per printed
''' ticket of each printable operation via AppendDuplicates. Fixed column widths come from composite
''' format strings; numbers follow the current culture.
''' </summary>
Friend Module Receipt
    ''' <summary>
    ''' Indent for NUM and UTID/UPID lines in the sale section; duplicate blocks use a fixed
    ''' three-space indent instead.
    ''' </summary>
    Private Const LineIndent As Short = 4

    Public Function PrepareReceipt() As String
        Dim txt As System.Text.StringBuilder
        Dim Q As Short
        Dim CashAmount, DeferredAmount As Double

        ' Q and both amounts are filled by reference and appended with default number formatting,
        ' unlike the two-decimal columns below.
        GGlobal.Aut.GetInfoTransaction(False, Q, CashAmount, DeferredAmount)

        txt = New System.Text.StringBuilder

        'Print information
        txt.Append("Informations sur les titres imprimés" & vbCrLf)
        txt.Append("  Nombre de titres    : " & Q & vbCrLf)
        txt.Append("  Montant au comptant : " & CashAmount & vbCrLf)
        txt.Append("      Dont TVA        : " & GGlobal.Aut.GetVATAmount(False, False) & vbCrLf)
        txt.Append("  Montant à terme     : " & DeferredAmount & vbCrLf)
        txt.Append("      Dont TVA        : " & GGlobal.Aut.GetVATAmount(False, True) & vbCrLf)
        txt.Append(vbCrLf)

        For Each ticket As GETicket In GGlobal.ETickets
            Dim msope = ticket.SaleInfo.GetStatusMainProduct

            AppendSaleOpe(txt, msope)

            For Each lsope In ticket.SaleInfo.GetStatusMainProduct.StatusAdditionalProducts
                AppendSaleOpe(txt, lsope)
            Next
        Next

        txt.Append(vbCrLf + vbCrLf)

        'DUPLICATES
        txt.Append("DUPLICATES" + vbCrLf)
        txt.Append("==========")
        txt.Append(vbCrLf + vbCrLf)

        For Each ticket As GETicket In GGlobal.ETickets
            Dim msope = ticket.SaleInfo.GetStatusMainProduct

            If msope.IsPrintable Then
                AppendDuplicates(txt, msope)
            End If

            For Each lsope In msope.StatusAdditionalProducts
                If lsope.IsPrintable Then
                    AppendDuplicates(txt, lsope)
                End If
            Next
        Next

        Return txt.ToString()
    End Function

    Private Sub AppendSaleOpe(ByVal st As System.Text.StringBuilder, ByVal sope As GAutomat.GSaleOpe)
        'number of tickets (2) x product code (F11) product usage (02) tax rate(19.6) line total
        If sope.NumberOfPrintedTickets = 0 Then Exit Sub

        ' Example: 2 tickets of F11 usage 2 at 25.5 with tax 19.6 give "2 x F112" with the code
        ' padded to 7 columns, the label padded to 32, " 19.6" in 5 columns and "     51.00" in
        ' 10.
        st.Append(String.Format("{0} x {1,-7} {2,-32} {3,5:0.0} {4,10:0.00}", sope.NumberOfPrintedTickets, sope.ProductCode & sope.ProductUsage.ToString(), sope.ProductLabel, sope.TaxRate, sope.ProductUnitPrice * sope.NumberOfPrintedTickets))
        st.AppendLine()

        If sope.bWithCaution Then
            st.Append(String.Format("{0} x {1,-7} {2,-32} {3,5:0.0} {4,10:0.00}", sope.NumberOfPrintedTickets, sope.CautionCode & CStr(sope.CautionUsage), sope.CautionLabel, sope.CautionTaxRate, sope.CautionPrice * sope.NumberOfPrintedTickets))
            st.AppendLine()
        End If

        If sope.Client IsNot Nothing Then
            'client info
            With sope.Client
                ' An unset BirthDate equals Nothing, the default Date, and prints as empty.
                st.Append(.SurName & " " & .Name & " " & CStr(IIf(.BirthDate <> Nothing, .BirthDate.ToString(), "")))
            End With
            st.AppendLine()
        End If

        ' Numbers and identifiers are listed only for printable operations; non-printable
        ' additional products appear inside their main product's duplicates.
        If sope.IsPrintable Then
            'ticket numbers
            AppendTicketNumbers(st, sope)
            'utids, upids
            AppendUTIDsAndUPIDs(st, sope)
        End If
    End Sub

    Private Sub AppendTicketNumbers(ByVal st As System.Text.StringBuilder, ByVal sope As GAutomat.GSaleOpe)
        If sope.TicketNumbers Is Nothing OrElse sope.TicketNumbers.Length <= 0 Then Exit Sub

        ' The line is indented by LineIndent spaces, giving "    NUM=12,13".
        st.Append(New String(" "c, LineIndent) & "NUM=")

        For i As Integer = 0 To sope.TicketNumbers.Length - 1
            If i <> 0 Then st.Append(","c)
            st.Append(sope.TicketNumbers(i).ToString())
        Next

        st.Append(vbCrLf)
    End Sub

    Private Sub AppendUTIDsAndUPIDs(ByVal st As System.Text.StringBuilder, ByVal sope As GAutomat.GSaleOpe)
        If sope.UTIDs Is Nothing OrElse sope.UPIDs Is Nothing Then Exit Sub

        For t As Integer = 0 To sope.NumberOfPrintedTickets - 1
            ' UTIDs and UPIDs are paired by index and lines stop at the shorter array or the
            ' printed count: 3 printed tickets with 2 UTIDs give 2 lines.
            If t < sope.UTIDs.Length AndAlso t < sope.UPIDs.Length Then
                st.Append(New String(" "c, LineIndent) & sope.UTIDs(t) & " - " & sope.UPIDs(t) & vbCrLf)

            End If
        Next
    End Sub

    Private Sub AppendDuplicates(ByVal st As System.Text.StringBuilder, ByVal sope As GAutomat.GSaleOpe)
        If sope.NumberOfPrintedTickets = 0 Then Exit Sub

        For t As Integer = 0 To sope.NumberOfPrintedTickets - 1
            ' A main product at 30.00 with a non-printable additional product at 2.00 and
            ' LinkQuantity 2 prints 34.00. Printable additional products are left out because
            ' PrepareReceipt gives them their own duplicate blocks.
            Dim ticketlineprice As Decimal = sope.ProductUnitPrice
            If TypeOf sope Is GAutomat.GSaleOpeMain Then
                'add prices of not-yet-printed additional products
                Dim msope As GAutomat.GSaleOpeMain = DirectCast(sope, GAutomat.GSaleOpeMain)
                For Each lsope As GAutomat.GSaleOpeLink In msope.StatusAdditionalProducts
                    If lsope.IsPrintable = False Then
                        ticketlineprice += lsope.ProductUnitPrice * lsope.LinkQuantity
                    End If
                Next
            End If

            st.Append(String.Format("{0,-7} {1,-32} {2,10:0.00}", sope.ProductCode & sope.ProductUsage.ToString(), sope.ProductLabel, ticketlineprice))
            st.Append(vbCrLf)
            st.Append("   NUM=")
            ' Requires at least NumberOfPrintedTickets ticket numbers; UTID and UPID are optional
            ' and added on the same line only when present and non-empty.
            st.Append(sope.TicketNumbers(t).ToString())
            If sope.UTIDs IsNot Nothing AndAlso t < sope.UTIDs.Length Then
                If Not String.IsNullOrEmpty(sope.UTIDs(t)) Then
                    st.Append(" ")
                    st.Append(sope.UTIDs(t))
                End If
            End If
            If sope.UPIDs IsNot Nothing AndAlso t < sope.UPIDs.Length Then
                If Not String.IsNullOrEmpty(sope.UPIDs(t)) Then
                    st.Append(" ")
                    st.Append(sope.UPIDs(t))
                End If
            End If
            st.Append(vbCrLf)

            If TypeOf sope Is GAutomat.GSaleOpeMain Then
                'list the not-yet-printed additional products
                Dim msope As GAutomat.GSaleOpeMain = DirectCast(sope, GAutomat.GSaleOpeMain)
                ' The same non-printable additional products counted in the price are listed under
                ' every duplicate with their quantity.
                For Each lsope As GAutomat.GSaleOpeLink In msope.StatusAdditionalProducts
                    If lsope.IsPrintable = False Then
                        'additional product
                        st.Append(String.Format("   {0} x {1,-7} {2,-32}", lsope.LinkQuantity, lsope.ProductCode & lsope.ProductUsage.ToString(), lsope.ProductLabel))
                        st.Append(vbCrLf)
                    End If
                Next
            End If

            st.Append(vbCrLf)
        Next
    End Sub
End Module
