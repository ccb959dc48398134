' Presents the start menu as a modal dialog and reports which action the user chose, so the caller
' can branch on it. Each action button stores a MainMenuAction and closes the form, and
' ShowMainMenu returns that value. The validity-date picker and language list copy their values
' into CurrentValidityDate and CurrentLanguage. They also keep those values in shared fields, so
' the next menu opens with the same choices. The cash-desk buttons call Aut directly and leave the
' menu open.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Friend Class frmMainMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts as Quit, so closing the window without pressing an action button makes ShowMainMenu
    ''' return Quit.
    ''' </summary>
    Private Action As MainMenuAction = MainMenuAction.Quit
    ''' <summary>
    ''' Shared fields outlive each form instance, which lets a reopened menu restore the previous
    ''' date and language.
    ''' </summary>
    Private Shared _lastValidityDate As Date = Date.Today
    ''' <summary>
    ''' Nothing on an enum gives its zero value, so the first menu tries to select that member.
    ''' </summary>
    Private Shared _lastLanguage As GAutomat.GDeclaration.ELanguageAutomat = Nothing
    Public Enum MainMenuAction
        Quit = 0
        CB = 1
        Monetic = 2
        Reload = 3
        Reservation = 4
        Misc = 5

    End Enum


    ''' <summary>
    ''' Blocks until the form closes; Action is read before Using disposes the form.
    ''' </summary>
    Public Shared Function ShowMainMenu() As MainMenuAction
        Using f As New frmMainMenu
            f.ShowDialog()
            Return f.Action
        End Using
    End Function

    Private Sub cmdCB_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCB.Click
        Action = MainMenuAction.CB
        Me.Close()
    End Sub

    Private Sub cmdMagCard_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMagCard.Click
        Action = MainMenuAction.Monetic
        Me.Close()
    End Sub

    Private Sub cmdReload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReload.Click
        Action = MainMenuAction.Reload
        Me.Close()
    End Sub

    Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
        Action = MainMenuAction.Quit
        Me.Close()
    End Sub


    Private Sub cmdCloseShift_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCloseShift.Click
        Action = MainMenuAction.Quit
        ' Only a failure is reported; the form stays open either way, so the user still has to
        ' pick an action.
        If Not Aut.StopCashDesk() Then
            MessageBox.Show(Aut.GetLastError())
        Else

        End If
    End Sub

    Private Sub cmdOpenCashDesk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpenCashDesk.Click
        If Not Aut.OpenCashDesk() Then
            MessageBox.Show(Aut.GetLastError())
        Else

        End If
    End Sub

    Private Sub frmMainMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assigning a different date fires ValueChanged, which also sets CurrentValidityDate
        ' before the user touches the picker.
        dtpickerValidity.Value = _lastValidityDate

        Me.Text = "Test Skibadge"
        If bNoAccount Then Me.Text &= " - noaccount"
        If bNoPrint Then Me.Text &= " - noprint"
        For Each l As GAutomat.GDeclaration.ELanguageAutomat In Cfg.Languages
            cboLanguage.Items.Add(l)
        Next
        ' Runs after the list is filled; a matching item fires SelectedIndexChanged and
        ' republishes the remembered language.
        cboLanguage.SelectedItem = _lastLanguage
    End Sub

    Private Sub dtpickerValidity_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtpickerValidity.ValueChanged
        _lastValidityDate = dtpickerValidity.Value
        CurrentValidityDate = _lastValidityDate
    End Sub

    Private Sub cboLanguage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLanguage.SelectedIndexChanged
        _lastLanguage = CType(cboLanguage.SelectedItem, GAutomat.GDeclaration.ELanguageAutomat)
        CurrentLanguage = _lastLanguage
    End Sub

    Private Sub cmdReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReservation.Click
        Action = MainMenuAction.Reservation
        Me.Close()
    End Sub

    Private Sub cmdMisc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMisc.Click
        Action = MainMenuAction.Misc
        Me.Close()
    End Sub

End Class
