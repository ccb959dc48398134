' Configures the shared report engine object GGlobal.GRCI.CR for a duplicate-badge report. Header
' starts with Reset and fills formula slots 0, 1, 3 and 4 with the print stamp, company and date
' range. Edit fills slots 5 to 11 with column headings, then sets the title, report file,
' destination, window state and connection. Edit assigns Action last, so Header is meant to run
' first.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms
Imports VB = Microsoft.VisualBasic
Imports GBasic
Imports GData
Imports GUI
Imports GGCLient

Public Class GReportDupBadge
	''' <summary>
	''' Values are passed as message ids to FindMessage in the EGGCDDupBadge domain, so their order
	''' (LTitle = 0 through ELEndDate = 11) is tied to that message numbering.
	''' </summary>
	Private Enum Label
		LTitle
		LCompany
		LCliCode
		LName
		LDate
		LNbBadge
		LNewNumBadge
		LOldNumBadge
		LSurname
        ELEdit
        ELBeginDate
        ELEndDate
	End Enum
	
    ''' <summary>
    ''' Only TabUP is used in the code shown, as the padding width for the date labels in Header.
    ''' </summary>
    Private Const TabU As Short = 22
    Private Const TabUP As Short = 8
    Private Const TabUC As Short = 17
	
	
	Public Sub Edit(ByRef destination As GUI.GReportViewer.DestinationEnum, ByRef DateDeb As GBDate, ByRef DateEnd As GBDate)
		Dim Answer As Boolean
		Dim i As Short
		Dim ReportFile As String = ""
		
		Answer = True
		GGlobal.GRCI.CR.ReportTitle = MMessage.FindMessage(EGGCDomain.EGGCDDupBadge, Label.LTitle)
		GGlobal.GRCI.CR.WindowTitle = GGlobal.GRCI.CR.ReportTitle
		' The base offset puts the headings after Header's slots, for example FGHCliCode in slot 5
		' and FGHSurname in slot 5 + 6 = 11.
		i = 5
        ' Each label goes through VBtoCR and is wrapped in single quotes, so the formula is a
        ' quoted string.
        GGlobal.GRCI.CR.FFormulas(i + 0) = "FGHCliCode='" & GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDDupBadge, Label.LCliCode)) & "'"
        GGlobal.GRCI.CR.FFormulas(i + 1) = "FGHName='" & GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDDupBadge, Label.LName)) & "'"
        GGlobal.GRCI.CR.FFormulas(i + 2) = "FGHDate='" & GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDDupBadge, Label.LDate)) & "'"
        GGlobal.GRCI.CR.FFormulas(i + 3) = "FGHNbBadge='" & GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDDupBadge, Label.LNbBadge)) & "'"
        GGlobal.GRCI.CR.FFormulas(i + 4) = "FGHNewNumBadge='" & GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDDupBadge, Label.LNewNumBadge)) & "'"
        GGlobal.GRCI.CR.FFormulas(i + 5) = "FGHOldNumBadge='" & GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDDupBadge, Label.LOldNumBadge)) & "'"
        GGlobal.GRCI.CR.FFormulas(i + 6) = "FGHSurname='" & GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDDupBadge, Label.LSurname)) & "'"
		' The report file name comes from the Report key in the DupBadge section and is joined to
		' G7Path with a backslash.
		Answer = Config.ReadString("DupBadge", "Report", "", ReportFile, False)
		GGlobal.GRCI.CR.ReportFileName = GB.G7Path & "\" & ReportFile
		GGlobal.GRCI.CR.Destination = destination
		GGlobal.GRCI.CR.WindowState = FormWindowState.Maximized
		
		GGlobal.GRCI.CR.Connect = "DSN=" & GGC.DSN & ";UID=" & GB.UserName & ";PWD=" & GB.Password & ";"
		' Set after every other property, once the whole report is configured.
		GGlobal.GRCI.CR.Action = 1
	End Sub
	
	
	Public Sub Header(ByRef Company As GData.GCompany, ByRef DateDeb As GBDate, ByRef DateEnd As GBDate)
		
		GGlobal.GRCI.CR.Reset()
        GGlobal.GRCI.CR.FFormulas(0) = "FRHNow='" & GB.VBtoCR(MMessage.FindMessage(EGGCDomain.EGGCDDupBadge, Label.ELEdit)) & " " & Now & " - " & GB.VBtoCR(GB.ActiveSeasonLabel) & "'"
        GGlobal.GRCI.CR.FFormulas(1) = "FRHCompany='" & Company.Name.VBtoCR & " (" & Company.Code.VBtoCR & ")'"
        ' Both date labels are padded to TabUP so the colons line up on the two lines.
        GGlobal.GRCI.CR.FFormulas(3) = "FRHBeginDate=' " & GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDDupBadge, Label.ELBeginDate), TabUP) & ": " & DateDeb.DateFormatString & "'"
        GGlobal.GRCI.CR.FFormulas(4) = "FRHEndDate=' " & GB.Tabul(MMessage.FindMessage(EGGCDomain.EGGCDDupBadge, Label.ELEndDate), TabUP) & ": " & DateEnd.DateFormatString & "'"
		
	End Sub
End Class
