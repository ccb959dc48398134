' Modal dialog confirming CurrentETicket and its quantity: ShowConfirmTicket turns Yes into the
' chosen quantity, No into 0 and any other result into -1, as DoCycle expects. Load reads
' CurrentETicket, so it must be set first.
Imports GAutomat

Public Class frmConfirmTicket

    Public Shared Function ShowConfirmTicket() As Integer

        Using f As New frmConfirmTicket
            Dim ret As DialogResult = f.ShowDialog
            If ret = System.Windows.Forms.DialogResult.Yes Then
                ' numQuantity.Value is a Decimal and is converted to Integer on return.
                Return f.numQuantity.Value
            ElseIf ret = System.Windows.Forms.DialogResult.No Then
                Return 0
            Else
                Return -1
            End If
        End Using
    End Function

    Private Sub frmConfirmTicket_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtProduct.Text = "(" & CurrentETicket.TInf.TicketCode & CurrentETicket.TInf.Usage & ") " & CurrentETicket.ILabel.PadRight(40) & Aut.FormatCurr(CDec(CurrentETicket.PriceWithLT))

        For Each lt As GLinkTicket In CurrentETicket.LinkTickets
            ' Only optional link tickets are listed; after ShowLinkTickets they are the ones the
            ' customer accepted.
            If lt.LinkOptional Then
                txtProduct.Text &= vbNewLine & IIf(lt.LinkQuantity > 1, Str(lt.LinkQuantity) & " ", "") & " (" & lt.Code & lt.Usage & ") " & lt.Label.PadRight(40) & Aut.FormatCurr(CDec(lt.UnitPriceWithCaution))
            End If
        Next

        ' And binds before Or, so the quantity is hidden for photo tickets on an SB card and for
        ' every extension, reload or pay-later sale; Yes still returns the control's value.
        If bSBCard And CurrentETicket.TInf.IsWithPhoto Or CurrentContext = GDeclaration.EContext.Extension Or CurrentContext = GDeclaration.EContext.Reload Or CurrentContext = GDeclaration.EContext.PayLater Then
            numQuantity.Visible = False
        End If


    End Sub

End Class
