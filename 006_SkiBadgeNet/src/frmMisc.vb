' A modal info dialog that queries Aut for cash-desk and B2B amounts, printed-ticket and product
' counts, and notifications since the time picked in dtTime, and appends each result as lines in
' txtDisplay until Clear empties it. ShowMisc creates the form, blocks on ShowDialog and then
' returns the action field, which this code leaves at Close.
Imports GAutomat

Public Class frmMisc
  ''' <summary>
  ''' Starts as Close; ShowMisc reads it after the dialog closes.
  ''' </summary>
  Private action As MiscAction = MiscAction.Close

  Public Enum MiscAction
    Close
  End Enum

#Region "Display"
  ''' <summary>
  ''' Appending CRLF to each message makes successive calls stack as separate lines.
  ''' </summary>
  Private Sub Display(ByVal msg As String)
    txtDisplay.AppendText(msg + vbCrLf)
  End Sub

  ''' <summary>
  ''' The placeholders in format are filled from params in order, e.g. Display("Id:{0}", 5) shows
  ''' "Id:5".
  ''' </summary>
  Private Sub Display(ByVal format As String, ByVal ParamArray params() As Object)
    Display(String.Format(format, params))
  End Sub

  Private Sub ClearDisplay()
    txtDisplay.ResetText()
  End Sub
#End Region

  Public Shared Function ShowMisc() As MiscAction
    Using form As New frmMisc
      form.ShowDialog()
      ' The form is still readable here because disposal happens only at End Using.
      Return form.action
    End Using
  End Function

  Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
    Me.Close()
  End Sub

  Private Sub cmdInfoPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdInfoPosition.Click
    Dim amtCashDesk, amtB2B As Decimal
    Call Aut.GetCashDeskAmount(amtCashDesk, amtB2B)

    ' The Decimals are turned into text by & concatenation, so an amount of 12.5 appears as
    ' "Turnover:12.5".
    Dim strInfo As String = "Turnover:" & amtCashDesk & vbCrLf & _
                            "B2B Amount:" & amtB2B & vbCrLf & _
                            "Number of printed tickets:" & Aut.GetNumberOfPrintedTickets() & vbCrLf & _
                            "Number of products:" & Aut.GetNumberOfProducts()

    Display(strInfo)
  End Sub

  Private Sub cmdGetNotifications_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGetNotifications.Click
    ' The wait cursor covers only the blocking GetNotifications call.
    Cursor = Cursors.WaitCursor
    Dim res As GetNotificationsAnswer = Aut.GetNotifications(dtTime.Value, GGlobal.CurrentLanguage)
    Cursor = Cursors.Default

    Dim msg As String = "GetNotifications:" & res.Result.ToString()
    ' Only an Undefined result gets Aut's last error text appended; any other result shows just
    ' its name.
    If res.Result = GetNotificationsResult.Undefined Then msg &= " - " & Aut.GetLastError()
    Display(msg)

    ' Notifications are listed only on Ok, one tab-indented line each.
    If res.Result = GetNotificationsResult.Ok Then
      For Each notif As GNotification In res.Notifications
        Display(vbTab & "Id:{0} {1} From:{2} To:{3} Name:<{4}> Description:<{5}>", _
                 notif.Id, notif.Severity, notif.ValidFrom, notif.ValidTo, notif.Name, notif.Description)
      Next
    End If

  End Sub

  Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
    ClearDisplay()
  End Sub
End Class
