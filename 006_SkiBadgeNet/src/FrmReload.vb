' A modal dialog reads a data carrier, either a card through Aut.ReadKC or a typed barcode through
' Aut.ReadBarcode, and lists its status and permissions in a text box. ShowReload returns the
' chosen action to the caller. Each read stores its result in the shared CurrentKCView, and
' DisplayKCView then enables the action buttons from it, so the buttons always reflect the most
' recent read. A chosen extension travels back by marking the selected permission, not through the
' return value.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports GAutomat

Friend Class frmReload
	Inherits System.Windows.Forms.Form
    Enum ReloadAction
        Cancel = 0
        Reload = 1
        Extension = 2
        PayLater = 3
    End Enum
    ''' <summary>
    ''' Starts as Cancel so that closing the window from its title bar, without pressing a button,
    ''' also returns Cancel.
    ''' </summary>
    Private action As ReloadAction = ReloadAction.Cancel
    ''' <summary>
    ''' The action is read before the Using block disposes the form, so the value set by the button
    ''' handlers survives the close.
    ''' </summary>
    Public Shared Function ShowReload() As ReloadAction
        Using frmRel As New frmReload
            frmRel.ShowDialog()
            Return frmRel.action
        End Using
    End Function

	Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
		action = ReloadAction.Cancel
		Me.Close()
	End Sub

	Private Sub cmdReadKC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReadKC.Click
        Me.Cursor = Cursors.WaitCursor
		
		ClearDisplay()
        ' CurrentKCView lives outside this form, so the result stays available to the caller and
        ' to cmdValidateDataCarrier after this read.
        CurrentKCView = Aut.ReadKC(CurrentLanguage)
        DisplayKCView()
		
		Me.Cursor = Cursors.Default
	End Sub

	Private Sub cmdCheckKC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCheckKC.Click
        Dim v As GAutomat.CheckKCView
		
		Me.Cursor = Cursors.WaitCursor
		
		ClearDisplay()
		
        ' CheckKC only reports on the carrier; unlike the two read buttons, it leaves
        ' CurrentKCView and the button states unchanged.
        v = Aut.CheckKC
		
		Me.Cursor = Cursors.Default
		
        If v.Status = GAutomat.CheckKCStatus.OK Then
            Call Display("CheckKC: " & v.DataCarrierId & " - IsPrivilegeCard:" & v.IsPrivilegeCard)
        Else
            Call Display("CheckKC: " & v.Status.ToString & " - " & v.ErrorMessage)
        End If
    End Sub

	Private Sub cmdReadBarcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReadBarcode.Click
		Me.Cursor = Cursors.WaitCursor
		
		ClearDisplay()
        CurrentKCView = Aut.ReadBarcode(txtBarcode.Text, CurrentLanguage)
		DisplayKCView()
		
		Me.Cursor = Cursors.Default
	End Sub

    Private Sub DisplayKCView()
        Display("Read Status     : " & CurrentKCView.ReadStatus.Status.ToString() & " " & CurrentKCView.ReadStatus.ErrorMessage)
        Display("Reload Status   : " & CurrentKCView.ReloadStatus.ToString())
        Display("Can extend      : " & (CurrentKCView.NumberOfExtendablePermissions > 0).ToString())
        Display("IsNonLongerValid: " & CurrentKCView.IsNonLongerValid)
        Display("PayLater Status : " & CurrentKCView.PaylaterStatus.ToString())
        If CurrentKCView.PaylaterStatus = PayLaterStatusEnum.Credit Then
            Display("Pay Later: remaining credit=" & CurrentKCView.PayLaterCurrentCredit)
        End If
        If CurrentKCView.PaylaterStatus = PayLaterStatusEnum.Debit Then
            Display("Pay Later: remaining credit=" & CurrentKCView.PayLaterCurrentCredit)
            Display("Pay Later: credit to be reloaded=" & CurrentKCView.PayLaterCreditToBeReloaded)
        End If
        ' Pay-later is offered only in Debit state, reload only when CanReload is true, and
        ' extension when at least one permission is extendable.
        cmdPayLater.Enabled = (CurrentKCView.PaylaterStatus = PayLaterStatusEnum.Debit)
        cmdReload.Enabled = CurrentKCView.CanReload
        cmdExtension.Enabled = CurrentKCView.NumberOfExtendablePermissions > 0
        ' The level list is enabled only when there is more than one to choose from. With exactly
        ' one, it stays disabled but still gets its item preselected below.
        cboExtLevel.Enabled = CurrentKCView.NumberOfExtendablePermissions > 1
        cmdValidateDataCarrier.Enabled = Cfg.DynamicPricingMode And CurrentKCView.ReadStatus.Status = GAutomat.CheckKCStatus.OK
        ' Emptied before refilling so that permissions from an earlier read cannot be chosen.
        cboExtLevel.Items.Clear()

        Call Display("DataCarrierId: " & CurrentKCView.ReadStatus.DataCarrierId)

        ' Permissions may be Nothing, for example after a failed read, so both loops are guarded.
        If Not CurrentKCView.Permissions Is Nothing Then
            Call Display("NbLevels=" & CurrentKCView.Permissions.Length)
        End If

        ' Debug infos
        If Not CurrentKCView.Permissions Is Nothing Then
        For Each Permission As GPermission In CurrentKCView.Permissions
            Call Display(Permission.TicketLabel + " (" + Permission.TicketCode + CType(Permission.TicketUsage, String) + ") " + CType(Permission.EndValidity, String))

            ' Only permissions flagged bExtensionOK go into the list that cmdExtension picks from.
            If Permission.bExtensionOK Then
                cboExtLevel.Items.Add(Permission)
                Call Display("Prolongation possible")
            End If

            If Permission.IsCapableLastUse Then
                If Permission.IsAlreadyUsed Then
                    Call Display("Derniere utilisation: " + CType(Permission.LastUseDate, String))
                Else
                    Call Display("Titre pas encore utilisé")
                End If
            End If

            For Each p As GPermission.DisplayProperty In Permission.GetDisplayProperties
                ' {0,20} right-aligns each property name in a 20-character column so the values
                ' line up.
                Call Display(String.Format("{0,20}: {1}", p.Name, p.Value))
            Next
        Next Permission
        End If

        ' Juste le premier dans la liste des prolongations
        If cboExtLevel.Items.Count > 0 Then
            ' Preselecting the first entry gives cmdExtension a selected permission even while the
            ' list itself is disabled.
            cboExtLevel.SelectedIndex = 0
        End If
    End Sub

	Private Sub cmdReload_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdReload.Click
		action = ReloadAction.Reload
		Me.Close()
	End Sub

	Private Sub cmdExtension_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExtension.Click
		Dim oPerm As GPermission
		
		oPerm = cboExtLevel.SelectedItem
		' The chosen permission is marked on the object itself; the caller receives only Extension
		' and must find the marked permission in CurrentKCView.
		oPerm.SelectToBeExtended()
        action = ReloadAction.Extension
		Me.Close()
	End Sub

	Private Sub Display(ByVal msg As String)
		
		' Each message becomes its own line because AppendText adds a CR/LF after it.
		txtDisplay.AppendText(msg & vbCrLf)
	End Sub

	Private Sub ClearDisplay()
		txtDisplay.Text = ""
	End Sub

	Private Sub frmReload_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Call ClearDisplay()
	End Sub

	Private Sub cmdPayLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPayLater.Click
        action = ReloadAction.PayLater
        Me.Close()
	End Sub

    Private Sub cmdValidateDataCarrier_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdValidateDataCarrier.Click
        Dim status As GAutomat.GDeclaration.DTAValidateDataCarrierStatus

        Cursor = Cursors.WaitCursor
        ' Validates the carrier from the most recent read; the button is enabled only when that
        ' read succeeded in dynamic pricing mode.
        status = CurrentKCView.DTAValidateDataCarrier()
        Cursor = Cursors.Default
        ' Any status but OK counts as a failure.
        If status <> GAutomat.GDeclaration.DTAValidateDataCarrierStatus.OK Then
            ' Aut.GetLastError is appended to give the reason behind the failed status.
            Call Display("DTAValidateDataCarrier failed: " + status.ToString + " - " + Aut.GetLastError)
        Else
            Call Display("DTAValidateDataCarrier: OK")
        End If

    End Sub

End Class
