' Displays a text file in a dialog, with buttons to print its contents or copy the file elsewhere.
' The caller sets FileType, FilePath and AdditionalTitle before showing the form, because Load
' reads them. Load detects the file's encoding from its first bytes, reads the whole file, and
' displays it only if it is under 32000 characters. Longer files get a message in the box instead
' and are opened in Write.exe.
Option Strict Off
Option Explicit On

Friend Class frmFileExp
    Inherits System.Windows.Forms.Form

	Public FileType As GDeclaration.EFileType
	
	Public FilePath As String
	Public AdditionalTitle As String

	Private Enum EfrmFileExp
		EcmdOK = 1
		EcmdPrint
		EmsgFileTooLong
		EcmdSaveAs
		EfileFilter
	End Enum
	
    Private Sub LoadMessage()
        ' The title comes from message group 27 keyed by FileType, with " - " and AdditionalTitle
        ' appended only when AdditionalTitle is not empty.
        Me.Text = GGlobal.MMessage.FindMessage(27, FileType) & IIf(AdditionalTitle = vbNullString, vbNullString, " - " & AdditionalTitle)

        Me.cmdOK.Text = GGlobal.MMessage.FindMessage(29, EfrmFileExp.EcmdOK)
        Me.cmdPrint.Text = GGlobal.MMessage.FindMessage(29, EfrmFileExp.EcmdPrint)
        Me.cmdSaveAs.Text = GGlobal.MMessage.FindMessage(29, EfrmFileExp.EcmdSaveAs) & "..."

    End Sub
	Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

		Me.Close()
	End Sub
	
	
	Private Sub cmdPrint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdPrint.Click
		
		Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Prints the window title, a blank line, then the text in the text box's font.
        GUI.GGUI.PrintText(Text & vbNewLine & vbNewLine & txtFileExp.Text, txtFileExp.Font, Nothing, False)

		Cursor = System.Windows.Forms.Cursors.Default
	End Sub
	Private Sub cmdSaveAs_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSaveAs.Click

		Dim frmSaveAs As New SaveFileDialog
		
		With frmSaveAs
			.Filter = GGlobal.MMessage.FindMessage(29, EfrmFileExp.EfileFilter) & " (*.txt)|*.txt"
			.CheckPathExists = True
			.OverwritePrompt = True
			
			If .ShowDialog = Windows.Forms.DialogResult.OK Then
				' Copies the file on disk rather than the text box contents, so a file too long to
				' display is still saved in full.
				If Not UpgradeSupport.GBasicGBGlobal_definst.GB.CopyFile(FilePath, .FileName, False) Then
                    GUI.GErrorMessage.Display(GGlobal.GGEXPI.Error, True, "", "", Nothing)
				End If
			End If
		End With
		
	End Sub
	
	Private Sub frmFileExp_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		Try
			
			' Using the designed size as the minimum means the form can only be enlarged.
			Me.MinimumSize = Me.Size
			LoadMessage()
			
			Dim nLength As Integer
			Dim strFileText As String = vbNullString
			
			With New System.IO.StreamReader(FilePath, GetEncoding(FilePath))
				strFileText = .ReadToEnd()
				.Close()
				
				nLength = strFileText.Length
				' Text of 32000 characters or more leaves the box empty, and the check below uses
				' that empty box to detect the too-long case.
				If nLength < 32000 Then
					txtFileExp.Text = strFileText
				End If
			End With
			
			cmdSaveAs.Enabled = nLength > 0
			' An empty file disables both buttons, and printing also needs at least one installed
			' printer.
			cmdPrint.Enabled = nLength > 0 And Printing.PrinterSettings.InstalledPrinters.Count > 0
			
			If nLength > 0 And txtFileExp.Text = vbNullString Then
				txtFileExp.Text = GGlobal.MMessage.FindMessage(29, EfrmFileExp.EmsgFileTooLong)
				Shell("Write.exe """ & FilePath & """", AppWinStyle.MaximizedFocus)
			End If
			
		Catch ex As Exception
			' The message box appears only when nothing has been displayed yet, for example when
			' the file cannot be opened.
			If txtFileExp.Text = vbNullString Then MsgBox(ex.Message, MsgBoxStyle.Exclamation, Me.Text)
			
		End Try
		
	End Sub
	
	''' <summary>
	''' Matches the first four bytes against known byte-order marks and falls back to the system
	''' default code page. The UTF-32LE mark is tested before the UTF-16LE mark because the UTF-16LE
	''' mark is a prefix of it.
	''' </summary>
	Private Shared Function GetEncoding(ByVal filename As String) As System.Text.Encoding
		' Read the BOM
        Dim bom As Byte() = New Byte(3) {}

        Using fs As New System.IO.FileStream(filename, IO.FileMode.Open, IO.FileAccess.Read)
            fs.Read(bom, 0, 4)
        End Using

		' Analyze the BOM
		If bom(0) = &H2B AndAlso bom(1) = &H2F AndAlso bom(2) = &H76 Then Return System.Text.Encoding.UTF7
		If bom(0) = &HEF AndAlso bom(1) = &HBB AndAlso bom(2) = &HBF Then Return System.Text.Encoding.UTF8
		If bom(0) = &HFF AndAlso bom(1) = &HFE AndAlso bom(2) = 0 AndAlso bom(3) = 0 Then Return System.Text.Encoding.UTF32 'UTF-32LE
		If bom(0) = &HFF AndAlso bom(1) = &HFE Then Return System.Text.Encoding.Unicode 'UTF-16LE
		If bom(0) = &HFE AndAlso bom(1) = &HFF Then Return System.Text.Encoding.BigEndianUnicode 'UTF-16BE
		If bom(0) = 0 AndAlso bom(1) = 0 AndAlso bom(2) = &HFE AndAlso bom(3) = &HFF Then Return New System.Text.UTF32Encoding(True, True) 'UTF-32BE
		Return System.Text.Encoding.Default
	End Function
End Class
