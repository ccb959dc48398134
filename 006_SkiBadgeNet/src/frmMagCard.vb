' Shows a modal dialog where the user gets a monetic card, either by reading a keycard or by
' picking a sample .txt file, and reports OK or Cancel. ShowMonetic opens the form and blocks in
' ShowDialog. It then returns the action field, which the button and list handlers set before
' closing. Because action starts as Cancel, closing the window any other way yields Cancel.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic.Compatibility

Friend Class frmMagCard
	Inherits System.Windows.Forms.Form
	
	Enum MoneticAction
        Cancel = 0
        OK = 1
	End Enum
	
    Private action As MoneticAction = MoneticAction.Cancel
	
    Public Shared Function ShowMonetic() As MoneticAction
		Using frm As New frmMagCard
            frm.ShowDialog()
            Return frm.action
        End Using
    End Function
	
	
	
	Private Sub cmdKeyCard_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKeyCard.Click
        If MagCard.DoMoneticKeycard() Then
            action = MoneticAction.OK
        Else
            action = MoneticAction.Cancel
        End If
		Me.Close()
	End Sub
	
	Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click
        action = MoneticAction.Cancel
		Me.Close()
	End Sub
	
	Private Sub cmdTestKC_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdTestKC.Click
		Dim check As GAutomat.CheckKCView
		check = GGlobal.Aut.CheckKC
		
        MsgBox("CheckKC: " & check.Status.ToString & " " & check.DataCarrierId & " external=" & CStr(check.IsExternalAntenna) & "  " & check.ErrorMessage & " Privilege:" & CStr(check.IsPrivilegeCard), MsgBoxStyle.OkOnly)
		
	End Sub
	
	Private Sub frmMagCard_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Dim dattmp As String
		lstMagCard.Items.Clear()
        ' fill monetic card list
        dattmp = Dir(IO.Path.Combine(Config.MagneticCardSamplePath, "*.txt"))
		' Dir with a pattern returns the first matching name, and each parameterless Dir call
		' returns the next one, until an empty string ends the loop.
		Do While Not dattmp = "" ' read all files that end with .txt
			lstMagCard.Items.Add(dattmp)
			dattmp = Dir
		Loop 
		
	End Sub
	
	Private Sub lstMagCard_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstMagCard.DoubleClick
		' With nothing selected, the form stays open and action is unchanged.
		If lstMagCard.SelectedIndex < 0 Then Exit Sub
        ' Rebuilds the full path from the folder used to fill the list and the chosen file name.
        If MagCard.SelectMagCard(IO.Path.Combine(Config.MagneticCardSamplePath, VB6.GetItemString(lstMagCard, lstMagCard.SelectedIndex))) Then
            action = MoneticAction.OK
        Else
            action = MoneticAction.Cancel
        End If
		Me.Close()
	End Sub
	
End Class
