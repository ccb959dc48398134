''' <summary>
''' Reservation pick-up: lists the reservations not yet picked up; a double-click (or OK on the
''' code typed) puts the reservation's tickets in the automaton's sale.
''' </summary>
Public Class frmReservation
    Public Enum ReservationAction
        Cancel = 0
        PickUp = 1
    End Enum

    ''' <summary>
    ''' Stays Cancel unless OK loads a reservation, so closing by any other way reports Cancel.
    ''' </summary>
    Private action As ReservationAction = ReservationAction.Cancel

    ''' <summary>
    ''' Modal. The action is read after the dialog closes but before the form is disposed.
    ''' </summary>
    Public Shared Function ShowReservation() As ReservationAction
        Using form As New frmReservation
            form.ShowDialog()
            Return form.action
        End Using
    End Function

    Private Sub frmReservation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lstReservation.Items.AddRange(Aut.GetReservations())
    End Sub

    ''' <summary>
    ''' A double-click copies the item's text into the code box and goes through OK, so both ways
    ''' load the reservation alike.
    ''' </summary>
    Private Sub lstReservation_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstReservation.DoubleClick
        If lstReservation.SelectedIndex < 0 Then Exit Sub
        txtCode.Text = CStr(lstReservation.SelectedItem)
        cmdOK.PerformClick()
    End Sub

    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' On failure the automaton's error is shown and the form stays open for another code.
        If Not Aut.LoadReservation(txtCode.Text.Trim) Then
            MsgBox(Aut.GetLastError)
            Exit Sub
        End If
        action = ReservationAction.PickUp
        Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Close()
    End Sub
End Class
