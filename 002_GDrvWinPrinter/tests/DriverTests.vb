Imports System.IO
Imports System.Threading

''' <summary>
''' The printer driver's jobs through GGDrvWinPrinter, on the CUPS PDF queue "PDF" (pages land in
''' $HOME/PDF), with GPATH set to a copy of the data folder.
''' </summary>
Public Class DriverTests
    ''' <summary>
    ''' Pages printed to the "PDF" queue are counted in this folder. Every test shares it, so counts
    ''' are taken relative to what is already there.
    ''' </summary>
    Private Shared ReadOnly PdfDir As String = Path.Combine(Environment.GetEnvironmentVariable("HOME"), "PDF")

    ''' <summary>
    ''' Walks up from the test binary's folder to the first ancestor that holds "data", and copies
    ''' that folder to a new temporary folder for each driver. GPATH is set to that folder before
    ''' the driver is made and initialised, so each driver works on a fresh copy. The queue goes
    ''' into Param as "?queue,", the same shape the example host uses, and Init must return True.
    ''' </summary>
    Private Shared Function NewDriver(ByVal Queue As String) As GDrvWinPrinter.GGDrvWinPrinter
        Dim src As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        While Not Directory.Exists(Path.Combine(src.FullName, "data"))
            src = src.Parent
        End While
        Dim tmp As String = Path.Combine(Path.GetTempPath(), "gdrv" & Guid.NewGuid().ToString("N"))
        My.Computer.FileSystem.CopyDirectory(Path.Combine(src.FullName, "data"), tmp)
        Environment.SetEnvironmentVariable("GPATH", tmp)
        Dim driver As New GDrvWinPrinter.GGDrvWinPrinter(New GPrinter With {.Param = "?" & Queue & ","})
        Assert.True(driver.Init(True, ""))
        Return driver
    End Function

    ''' <summary>
    ''' Returns 0 while the folder does not exist yet, so a run before the first page ever lands
    ''' still gets a count.
    ''' </summary>
    Private Shared Function PdfCount() As Integer
        Return If(Directory.Exists(PdfDir), Directory.GetFiles(PdfDir, "*.pdf").Length, 0)
    End Function

    ''' <summary>The PDF count once pages still on their way from earlier tests have landed.</summary>
    Private Shared Function SettledPdfCount() As Integer
        ' Starting at -1 forces at least one read and one 1.5 s sleep. The loop ends only when two
        ' reads in a row agree: counts 4, 5, 5 return 5 after three rounds.
        Dim last As Integer = -1
        While last <> PdfCount()
            last = PdfCount()
            Thread.Sleep(1500)
        End While
        Return last
    End Function

    ''' <summary>
    ''' Polls up to 100 times, 200 ms apart (about 20 s), and returns once the count reaches Count.
    ''' If it never does, the final Assert.Equal fails and shows the count actually seen.
    ''' </summary>
    Private Shared Sub WaitPdfs(ByVal Count As Integer)
        For i As Integer = 1 To 100
            If PdfCount() >= Count Then Return
            Thread.Sleep(200)
        Next
        Assert.Equal(Count, PdfCount())
    End Sub

    ''' <summary>
    ''' Each request is on cash desk "1" with serial "7-1234", and the fields print in the order
    ''' given.
    ''' </summary>
    Private Shared Function NewRequest(ByVal Code As String, ByVal Quantity As Integer, ByVal ParamArray Fields() As GRField) As GRequest
        Dim r As New GRequest With {.CashDeskCode = "1", .Code = Code, .Quantity = Quantity, .SerialNumber = New GBasic.GBString("7-1234")}
        r.RFields.AddRange(Fields)
        Return r
    End Function

    <Fact>
    Public Sub InitAndStatus_NamedQueueInstalledOrNot()
        ' The lowercase name "pdf" is expected to count as the installed queue; an unknown queue
        ' gives EPrinterCouldNotPrint.
        Assert.Equal(GDeclaration.ERequestStatus.EPrintFinished, NewDriver("pdf").GetStatus())
        Assert.Equal(GDeclaration.ERequestStatus.EPrinterCouldNotPrint, NewDriver("NoSuchQueue").GetStatus())
    End Sub

    <Fact>
    Public Sub Edit_PrintsOnePagePerCopyLeft_WithImageBarcodeTextAndSerial()
        Dim driver = NewDriver("PDF")
        Dim before As Integer = PdfCount()
        Dim r = NewRequest("E1", 3,
            New GRField With {.FieldType = GDeclaration.EFieldType.ETFieldImage, .Info = "LOGO", .XPos = 10, .YPos = 10, .XDim = 30, .YDim = 12},
            New GRField With {.FieldType = GDeclaration.EFieldType.ETFieldBarCode, .Info = "12345678", .XPos = 10, .YPos = 50, .XDim = 2, .YDim = 10, .Style = 1},
            New GRField With {.FieldType = GDeclaration.EFieldType.ETFieldDate, .Info = "yyyy", .XPos = 50, .YPos = 10},
            New GRField With {.FieldType = GDeclaration.EFieldType.ETFieldAccessControlSerialNumberCheckNumber, .XPos = 50, .YPos = 20})
        ' One of the 3 copies already counts as printed, so Edit prints 2 pages and brings the
        ' counter to 3.
        r.NumberOfPrinted = 1
        Assert.Equal(GDeclaration.ERequestStatus.EPrintFinished, driver.Edit(r, ""))
        Assert.Equal(3, r.NumberOfPrinted)
        WaitPdfs(before + 2)
        Dim stored As New GRequest
        ' The copy of the request kept in process, found by cash desk "1" and code "E1", must show
        ' the same 3.
        Assert.True(New GDevGlobal().GDev.FindRequestInProcess("1", "E1", "", "", stored))
        Assert.Equal(3, stored.NumberOfPrinted)
    End Sub

    Private Shared Function Run(ByVal Tool As String, ByVal Args As String) As String
        Dim p = Process.Start(New ProcessStartInfo(Tool, Args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim output As String = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return output
    End Function

    ''' <summary>
    ''' pdfimages lists the photo at the size asked (200 x 80 pixels on 40 x 16 mm: 127 ppi). pdftotext's box of a
    ''' word runs from its font's ascent to its descent, taken from the glyphs printed: for "Hg" nearly the whole
    ''' height asked (10 mm, 28.3 pt).
    ''' </summary>
    <Fact>
    Public Sub Edit_PagePrintsThePhotoAndTextAtTheHeightAsked()
        Dim driver = NewDriver("PDF")
        ' The count is settled first so pages still arriving from earlier tests are not taken for
        ' this one. "known" is left empty when the count is 0, because the folder may not exist
        ' and GetFiles would throw.
        Dim before As Integer = SettledPdfCount()
        Dim known() As String = If(before = 0, New String() {}, Directory.GetFiles(PdfDir, "*.pdf"))
        Dim r = NewRequest("P1", 1,
            New GRField With {.FieldType = GDeclaration.EFieldType.ETFieldImage, .Info = "LOGO", .XPos = 10, .YPos = 10, .XDim = 40, .YDim = 16},
            New GRField With {.FieldType = GDeclaration.EFieldType.ETFieldString, .Info = "Hg", .XPos = 60, .YPos = 10, .YDim = 10})
        Assert.Equal(GDeclaration.ERequestStatus.EPrintFinished, driver.Edit(r, ""))
        WaitPdfs(before + 1)
        ' The one file not in "known" is this test's page, quoted so a path with spaces stays one
        ' argument.
        Dim page As String = """" & Directory.GetFiles(PdfDir, "*.pdf").Except(known).First() & """"
        ' 40 mm is 1.575 in, and 200 px / 1.575 in ≈ 127 ppi on both axes.
        Assert.Matches("image +200 +80 .* 127 +127 ", Run("pdfimages", "-list " & page))
        Dim box = Text.RegularExpressions.Regex.Match(Run("pdftotext", "-bbox " & page & " -"), "yMin=""([\d.]+)"" xMax=""[\d.]+"" yMax=""([\d.]+)"">Hg<")
        ' 10 mm × 72 / 25.4 ≈ 28.35 pt, so the box must be between about 22.7 and 34.0 pt high.
        Assert.InRange(Double.Parse(box.Groups(2).Value, Globalization.CultureInfo.InvariantCulture) - Double.Parse(box.Groups(1).Value, Globalization.CultureInfo.InvariantCulture), 0.8 * 28.35, 1.2 * 28.35)
    End Sub

    <Fact>
    Public Sub Cancel_MarksEveryCopyPrintedWithoutPrinting()
        Dim driver = NewDriver("PDF")
        Dim before As Integer
        Dim r = NewRequest("C1", 4)
        before = SettledPdfCount()
        ' The settled count is taken just before Cancel. All 4 copies are marked printed, and
        ' after 1.5 s no new page may have appeared.
        Assert.Equal(GDeclaration.ERequestStatus.EPrintFinished, driver.Cancel(r))
        Assert.Equal(4, r.NumberOfPrinted)
        Thread.Sleep(1500)
        Assert.Equal(before, PdfCount())
    End Sub

    <Fact>
    Public Sub Barcode_OtherFormatSkipped_NonDigitsStopTheRequest()
        Dim driver = NewDriver("PDF")
        ' With Format 5 the non-digit barcode field is passed over and the request still finishes.
        ' With BCF_I25 the same text stops it with EPrintError, and none of its 2 copies are
        ' counted.
        Dim skipped = NewRequest("B1", 1, New GRField With {.FieldType = GDeclaration.EFieldType.ETFieldBarCode, .Info = "AB-12", .Format = 5, .YDim = 10})
        Assert.Equal(GDeclaration.ERequestStatus.EPrintFinished, driver.Edit(skipped, ""))
        Dim refused = NewRequest("B2", 2, New GRField With {.FieldType = GDeclaration.EFieldType.ETFieldBarCode, .Info = "AB-12", .Format = GDeclaration.EBarCodeFormat.BCF_I25, .YDim = 10})
        Assert.Equal(GDeclaration.ERequestStatus.EPrintError, driver.Edit(refused, ""))
        Assert.Equal(0, refused.NumberOfPrinted)
    End Sub

    <Fact>
    Public Sub SerialNumberField_WaitsForItsRequestInProcess()
        Dim driver = NewDriver("PDF")
        Dim r = NewRequest("S1", 1, New GRField With {.FieldType = GDeclaration.EFieldType.ETFieldAccessControlSerialNumber, .XPos = 10, .YPos = 10})
        ' The serial is emptied, so Edit has to take it from the request in process. A second
        ' thread stores one with the same code "S1" after 1 s. Edit must wait for it and pick up
        ' "42-9876".
        r.SerialNumber.Value = ""
        Dim t As New Thread(Sub()
                                Thread.Sleep(1000)
                                Dim other = NewRequest("S1", 1)
                                other.SerialNumber.Value = "42-9876"
                                other.UpdateInProcess()
                            End Sub)
        t.Start()
        Assert.Equal(GDeclaration.ERequestStatus.EPrintFinished, driver.Edit(r, ""))
        Assert.Equal("42-9876", r.SerialNumber.Value)
    End Sub

    <Fact>
    Public Sub ConfigureAndTest_TestPrintPrintsAPage()
        Dim driver = NewDriver("PDF")
        Dim before As Integer = PdfCount()
        ' ConfigureAndTest shows its window modally and does not return until the window closes.
        ' The WinForms timer ticks on that window's message loop 300 ms later. It stops itself so
        ' it fires once, clicks cmdTest on the first open form, and closes it.
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   Dim f As Form = Application.OpenForms(0)
                                   CType(f.Controls.Find("cmdTest", True)(0), Button).PerformClick()
                                   f.Close()
                               End Sub
        timer.Start()
        Assert.True(driver.ConfigureAndTest(True))
        WaitPdfs(before + 1)
    End Sub
End Class
