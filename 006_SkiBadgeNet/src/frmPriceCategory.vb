' Picks a price category for CurrentContext, using a list chosen by context, and asks the user
' only when more than one category is available.
Imports GAutomat

Public Class frmPriceCategory

  Public Shared Function SelectPriceCategory() As GPriceCategory
    Dim pricecats As GPriceCategory() = Nothing

    ' Extension and PayLater take categories from CurrentKCView, and PayLater wraps its single
    ' category in an array; every other context asks Aut.
    Select Case CurrentContext
      Case GDeclaration.EContext.Extension
        pricecats = CurrentKCView.GetExtensionPriceCategories()

      Case GDeclaration.EContext.PayLater
        pricecats = {CurrentKCView.GetPayLaterPriceCategory()}

      Case Else
        pricecats = Aut.GetPriceCategoriesFromContext(CurrentContext)

    End Select

    ' With none, a message is shown and the function returns Nothing; with one, that category is
    ' returned without showing the form.
    Select Case pricecats.Length
      Case 0
        MsgBox("No valid Price Category (empty list)")

      Case 1
        Return pricecats(0)

      Case Else
        Using form As New frmPriceCategory
          form.lstDisplay.Items.AddRange(pricecats)
          ' Only a double-click sets OK; closing the form any other way returns Nothing.
          Return If(form.ShowDialog() = DialogResult.OK, DirectCast(form.lstDisplay.SelectedItem, GPriceCategory), Nothing)
        End Using
    End Select

    Return Nothing
  End Function

  Private Sub lstDisplay_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstDisplay.DoubleClick
    DialogResult = Windows.Forms.DialogResult.OK
    Close()
  End Sub
End Class
