' Drives a Windows printer by name for print requests, drawing each copy as one page of a
' PrintDocument. Edit gathers the request's fields into Fields once per copy and calls StartPrint,
' whose Print call raises PrintPage synchronously. PrintPage sets millimetre units and draws in
' two passes over Fields. Images, barcodes and logos are drawn through MyGraphics first; then an
' HDC is taken and text fields go through PrintContext. Fields, CurrentEditRequest, MyGraphics,
' hDC, the DPI values and _printContext are shared between these methods and are valid only during
' that call chain.
Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Printing
Imports GBasic.GGBasic
Imports GDevice
Imports System.Windows.Forms
Imports GBasicCS.Barcode
Imports System.Reflection
Imports GSDControl
Imports System.Math
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class GGDrvWinPrinter
    Inherits GPrinterDriver
    ''' <summary>
    ''' Per-driver ini settings; Init points it at LocalIni\GDrvWinPrinter.ini, where it finds the
    ''' message database path.
    ''' </summary>
    Friend Config As New GBasic.GConfig
    ''' <summary>
    ''' Rebuilt by Edit for every copy and read by EditFields during PrintPage, so it always holds
    ''' the fields of the copy being printed.
    ''' </summary>
    Friend Fields As List(Of GRField)
    ''' <summary>
    ''' Set by Edit and cleared by StartTestPrint; when Nothing, PrintPage skips the access-control
    ''' barcode.
    ''' </summary>
    Private CurrentEditRequest As GRequest
    ''' <summary>
    ''' Device DPI captured at the start of each PrintPage, used to turn millimetre barcode sizes
    ''' into device pixels.
    ''' </summary>
    Private nLogPixelX, nLogPixelY As Single
    Private _printContext As PrintContext
    Private _printerName As String
    ''' <summary>
    ''' Declared WithEvents so that PrintDoc_PrintPage runs while PrintDoc.Print is in progress.
    ''' </summary>
    Private WithEvents PrintDoc As New PrintDocument
    ''' <summary>
    ''' Valid only between GetHdc and ReleaseHdc in PrintPage, which is when text fields are drawn.
    ''' </summary>
    Private hDC As IntPtr

    Public Sub New(ByVal Printer As GPrinter)
        MyBase.New(Printer)
    End Sub

    ''' <summary>
    ''' Returns False as soon as any global object, or the message store, fails to initialise; the
    ''' printer name is resolved only after all of them succeed.
    ''' </summary>
    Public Overrides Function Init(ByVal bBatchMode As Boolean, ByRef errorMsg As String) As Boolean
        Init = False

        Dim sConfigDatabase As String = ""
        If UpgradeSupport.GBasicGBGlobal_definst.GB.Init(True, "", "") = False Then Exit Function
        If UpgradeSupport.GDeviceGDevGlobal_definst.GDev.Init = False Then Exit Function
        If UpgradeSupport.GUIGUIGlobal_definst.GU.Init = False Then Exit Function

        Config.Init(UpgradeSupport.GBasicGBGlobal_definst.GB.GLocalPath & "\LocalIni\GDrvWinPrinter.ini")
        Config.ReadString("Database", "Message", "Message\GMGDrvWinPrinter.mdb", sConfigDatabase, False)
        If GGlobal.MMessage.Init(UpgradeSupport.GBasicGBGlobal_definst.GB.G7Path & "\" & sConfigDatabase) = False Then
            UpgradeSupport.GBasicGBGlobal_definst.GB.ErrorInitMessage(MessageForInit(EInitMessages.EGMMessageCouldNotInit) & " GDrvWinPrinter", Me.GetType.Name, MethodInfo.GetCurrentMethod.Name, "")
            Exit Function
        End If

        ' Drops the first character of Printer.Param and one trailing comma, so ",Office1,"
        ' becomes "Office1".
        Dim sPrinterName As String = Mid(Printer.Param, 2)
        If Right(sPrinterName, 1) = "," Then
            sPrinterName = Left(sPrinterName, Len(sPrinterName) - 1)
        End If
        _printerName = sPrinterName

        GGlobal.Trace(GBasicCS.TraceLevel.Verbose, "Start <{0}>", _printerName)

        Init = True

    End Function

    ''' <summary>
    ''' Shows the configuration and test form modally and returns True whatever allowConfig holds.
    ''' </summary>
    Public Overrides Function ConfigureAndTest(ByVal allowConfig As Boolean) As Boolean
        Dim frmConfTest As New frmConfigureAndTest
        frmConfTest.ObjPr = Me
        frmConfTest.ShowDialog()
        ConfigureAndTest = True
    End Function

    ''' <summary>
    ''' Counts every copy as printed and marks the request finished, so a later Edit call has no
    ''' copies left to print.
    ''' </summary>
    Public Overrides Function Cancel(ByVal Request As GRequest) As ERequestStatus
        Cancel = ERequestStatus.EPrintFinished

        Request.NumberOfPrinted = Request.Quantity
        Request.Status = ERequestStatus.EPrintFinished

        Request.LogMessage = "GDrvPReader.Cancel (1) : " & Request.NumberOfPrinted & "/" & Request.Quantity & " (" & Request.Status & " - " & Request.StatusText & ")"
        Request.UpdateInProcess()
    End Function

    ''' <summary>
    ''' Checks only that the name matches an installed printer, ignoring case; it does not query
    ''' whether the device is ready.
    ''' </summary>
    Public Overrides Function GetStatus() As ERequestStatus
        For Each sPrinter As String In PrinterSettings.InstalledPrinters
            If String.Compare(_printerName, sPrinter, True) = 0 Then
                GGlobal.Trace(GBasicCS.TraceLevel.Verbose, "GetStatus: OK")
                Return ERequestStatus.EPrintFinished
            End If
        Next
        GGlobal.Trace(GBasicCS.TraceLevel.Warning, "GetStatus: Not Found")
        Return ERequestStatus.EPrinterCouldNotPrint
    End Function


    ''' <summary>
    ''' Prints one job per copy still owed, resuming from NumberOfPrinted: with Quantity 3 and
    ''' NumberOfPrinted 1 the loop runs for copies 2 and 3. If nothing is owed, the loop is skipped
    ''' and the request is reported finished.
    ''' </summary>
    Public Overrides Function Edit(ByVal Request As GRequest, ByRef StringToPrint As String) As ERequestStatus

        CurrentEditRequest = Request
        Request.Status = ERequestStatus.EPrinting
        Request.LogMessage = "GDrvPReader.Edit (1) : " & Request.NumberOfPrinted & "/" & Request.Quantity & " (" & Request.Status & " - " & Request.StatusText & ")"

        Request.UpdateInProcess()
        StringToPrint = ""
        For p As Integer = Request.NumberOfPrinted + 1 To Request.Quantity

            ' A fresh GRField is created before each lookup because the list keeps references;
            ' reusing one object would leave every entry pointing at the last field.
            Dim objField As New GRField
            Fields = New List(Of GRField)

            Dim bFound As Boolean
            bFound = Request.FindFirstField(objField)
            While bFound
                Fields.Add(objField)
                objField = New GRField
                bFound = Request.FindNextField(objField)
            End While

            Try
                ' Blocks until PrintPage has drawn the page; a failure leaves the copy uncounted,
                ' sets the error status and skips the final EPrintFinished.
                StartPrint()
            Catch e As Exception
                Request.Status = ERequestStatus.EPrintError
                Request.StatusText = e.Message
                GGlobal.Trace(GBasicCS.TraceLevel.Error, "GGDrvWinPrinter.Edit Error: " & e.ToString)
                GoTo EditEnd
            End Try
            Request.NumberOfPrinted += 1
        Next
        Request.Status = ERequestStatus.EPrintFinished
EditEnd:
        Request.LogMessage = "GDrvPReader.Edit (3) : " & Request.NumberOfPrinted & "/" & Request.Quantity & " (" & Request.Status & " - " & Request.StatusText & ")"
        Request.UpdateInProcess()
        Edit = Request.Status

    End Function

    ''' <summary>
    ''' Called twice per page. With bUseGraphics True it draws only image, barcode and logo-group
    ''' fields; with False it draws every other type, which needs the HDC.
    ''' </summary>
    Friend Sub EditFields(ByVal bUseGraphics As Boolean)
        For Each objField As GRField In Fields.ToArray()
            If objField.FieldType = GDeclaration.EFieldType.ETFieldImage Or _
                objField.FieldType = GDeclaration.EFieldType.ETFieldBarCode Or _
                objField.FieldType = GDeclaration.EFieldType.ETFieldLogoGroup Then
                If Not bUseGraphics Then Continue For
            Else
                If bUseGraphics Then Continue For
            End If

            Select Case objField.FieldType
                Case GDeclaration.EFieldType.ETFieldString, _
                    GDeclaration.EFieldType.ETFieldGroup
                    EditTextField(objField)
                Case GDeclaration.EFieldType.ETFieldBarCode
                    EditBarCodeField(objField)
                Case GDeclaration.EFieldType.ETFieldDate
                    ' For a date field, Info holds a format pattern and is replaced by the current
                    ' time in that format.
                    objField.Info = VB6.Format(Now, objField.Info)
                    EditTextField(objField)
                Case GDeclaration.EFieldType.ETFieldImage
                    EditPictureField(objField)
                Case GDeclaration.EFieldType.ETFieldLogoGroup
                    If objField.Info <> "" Then
                        EditPictureField(objField)
                    End If
                Case GDeclaration.EFieldType.ETFieldAccessControlSerialNumber, _
                    GDeclaration.EFieldType.ETFieldAccessControlSerialNumberCheckNumber, _
                    GDeclaration.EFieldType.ETFieldAccessControlSerialNumberPermission, _
                    GDeclaration.EFieldType.ETFieldAccessControlSerialNumberStock, _
                    GDeclaration.EFieldType.ETFieldAccessControlSerialNumberStockPermission
                    ' A specimen takes its serial number from the field text instead of from the
                    ' request store.
                    If CurrentEditRequest.IsSpecimen Then

                        CurrentEditRequest.SerialNumber.Value = objField.Info

                    Else

                        ' With no serial number yet, the in-process copy of the request is polled
                        ' every 250 ms for about five seconds; if none arrives, the empty value is
                        ' kept.
                        If CurrentEditRequest.SerialNumber.Value = "" Then

                            Dim BeginTime As Date = Now

                            Dim objNewRequest As New GRequest
                            Do
                                UpgradeSupport.GDeviceGDevGlobal_definst.GDev.FindRequestInProcess(CurrentEditRequest.CashDeskCode, CurrentEditRequest.Code, CurrentEditRequest.LocalPrinterCode, CurrentEditRequest.DistantPrinterCode, objNewRequest)
                                UpgradeSupport.GBasicGBGlobal_definst.GB.FSystem.Sleep(250)
                            Loop While objNewRequest.SerialNumber.Value = "" And DateDiff(DateInterval.Second, BeginTime, Now) < 5

                            CurrentEditRequest.SerialNumber.Value = objNewRequest.SerialNumber.Value

                        End If

                    End If
                    ' The serial number is formatted with its Luhn key and split on dashes. With
                    ' three parts "A-B-C", Permission prints "A", Stock "B", CheckNumber "C" and
                    ' StockPermission "A-B"; any other count leaves the whole string.
                    objField.Info = FormatSerialNumberWithLuhnKey(CurrentEditRequest.SerialNumber.Value, True)
                    Dim SerialNumber() As String = objField.Info.Split("-"c)

                    Select Case objField.FieldType
                        Case GDeclaration.EFieldType.ETFieldAccessControlSerialNumberPermission
                            If SerialNumber.Length = 3 Then objField.Info = SerialNumber(0)
                        Case GDeclaration.EFieldType.ETFieldAccessControlSerialNumberCheckNumber
                            If SerialNumber.Length = 3 Then objField.Info = SerialNumber(2)
                        Case GDeclaration.EFieldType.ETFieldAccessControlSerialNumberStock
                            If SerialNumber.Length = 3 Then objField.Info = SerialNumber(1)
                        Case GDeclaration.EFieldType.ETFieldAccessControlSerialNumberStockPermission
                            If SerialNumber.Length = 3 Then objField.Info = SerialNumber(0) & "-" & SerialNumber(1)
                    End Select
                    EditTextField(objField)
                ' The access-control barcode field is printed as text: the PermissionSerialNumber
                ' of the first ticket code, which is one-based.
                Case GDeclaration.EFieldType.ETFieldAccessControlBarcode
                    ' For a specimen, a first ticket code is created if missing so that the field
                    ' text can be stored in it.
                    If CurrentEditRequest.IsSpecimen Then
                        If CurrentEditRequest.RTicketsCodes Is Nothing Then CurrentEditRequest.RTicketsCodes = New GCollectionGRTicketCode
                        If CurrentEditRequest.RTicketsCodes.Count = 0 Then CurrentEditRequest.RTicketsCodes.Add(New GRTicketCode, Nothing, Nothing, Nothing)
                        CurrentEditRequest.RTicketsCodes.Item(1).PermissionSerialNumber = objField.Info
                    Else
                        ' As with the serial number, an empty permission number is polled for up
                        ' to about five seconds.
                        If CurrentEditRequest.RTicketsCodes IsNot Nothing AndAlso CurrentEditRequest.RTicketsCodes.Count > 0 AndAlso CurrentEditRequest.RTicketsCodes.Item(1).PermissionSerialNumber = "" Then

                            Dim BeginTime As Date = Now

                            Dim objNewRequest As New GRequest
                            Do
                                UpgradeSupport.GDeviceGDevGlobal_definst.GDev.FindRequestInProcess(CurrentEditRequest.CashDeskCode, CurrentEditRequest.Code, CurrentEditRequest.LocalPrinterCode, CurrentEditRequest.DistantPrinterCode, objNewRequest)
                                UpgradeSupport.GBasicGBGlobal_definst.GB.FSystem.Sleep(250)
                            Loop While objNewRequest.RTicketsCodes.Item(1).PermissionSerialNumber = "" And DateDiff(DateInterval.Second, BeginTime, Now) < 5

                            CurrentEditRequest.RTicketsCodes.Item(1).PermissionSerialNumber = objNewRequest.RTicketsCodes.Item(1).PermissionSerialNumber

                        End If

                    End If

                    ' Nothing is printed when the request has no ticket codes.
                    If CurrentEditRequest.RTicketsCodes IsNot Nothing AndAlso CurrentEditRequest.RTicketsCodes.Count > 0 Then
                        objField.Info = CurrentEditRequest.RTicketsCodes.Item(1).PermissionSerialNumber
                        EditTextField(objField)
                    End If
            End Select

        Next


    End Sub


    ''' <summary>
    ''' Draws an image from GLocalPath\PRINT\PHOTO; a name with no dot gets ".JPG", so "logo" loads
    ''' "logo.JPG". It returns False for empty Info, an unreadable file or a failed draw.
    ''' </summary>
    Private Function EditPictureField(ByRef Field As GRField) As Boolean

        Dim objImage As Image
        With Field
            If Field.Info = "" Then Return False

            Dim x, y As Integer
            x = Field.XPos + Printer.dx
            y = Field.YPos + Printer.dy

            Dim sFileName As String
            sFileName = Field.Info
            If InStr(sFileName, ".") = 0 Then
                sFileName += ".JPG"
            End If
            sFileName = UpgradeSupport.GBasicGBGlobal_definst.GB.GLocalPath & "\PRINT\PHOTO\" & sFileName
            Try
                ' The file is read fully into memory, so the image keeps no handle on the file.
                objImage = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(sFileName)))
            Catch ex As Exception
                Return False
            End Try

            Dim bInvert As Boolean = False
            ' WritingDirection is in degrees here. Quarter turns swap the requested width and
            ' height; values below 90 or of 360 and above leave the image unrotated.
            Select Case Field.WritingDirection
                Case 90 To 179
                    objImage.RotateFlip(RotateFlipType.Rotate90FlipNone)
                    bInvert = True
                Case 180 To 269
                    objImage.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case 270 To 359
                    objImage.RotateFlip(RotateFlipType.Rotate270FlipNone)
                    bInvert = True
            End Select

            Try
                ' With both dimensions set, the image is stretched to that box in millimetres;
                ' otherwise it is drawn at its native size.
                If Field.XDim <> 0 And Field.YDim <> 0 Then

                    Dim w As Integer = Field.XDim
                    Dim h As Integer = Field.YDim
                    If bInvert Then
                        Dim n As Integer
                        n = w
                        w = h
                        h = n
                    End If

                    MyGraphics.DrawImage(objImage, x, y, w, h)
                Else
                    MyGraphics.DrawImage(objImage, x, y)
                End If

            Catch ex As Exception
                GGlobal.Trace(GBasicCS.TraceLevel.Error, "Erreur DrawImage x={0} y={1} <{2}> : {3}", x, y, sFileName, ex)
                Return False
            End Try
        End With
        objImage.Dispose()
        Return True

    End Function


    ''' <summary>
    ''' Text goes straight to the device context, so this is valid only in the HDC pass. Empty text
    ''' is skipped and "#" prints as a single space.
    ''' </summary>
    Private Sub EditTextField(ByVal Field As GRField)
        With Field
            If .Info = "" Then Exit Sub
            If .Info = "#" Then .Info = " "
            _printContext.PrintTextDirect(hDC, Field.Info, Field.Location, Field.MakePrintTextParam(), True)

        End With
    End Sub

    ''' <summary>
    ''' Only I25 or format 10 is drawn. WritingDirection here is a code (1, 3 or 4), not degrees as
    ''' for pictures.
    ''' </summary>
    Private Sub EditBarCodeField(ByVal field As GRField)

        If String.IsNullOrEmpty(field.Info) Then Exit Sub

        If field.Format <> GDeclaration.EBarCodeFormat.BCF_I25 And field.Format <> 10 Then Exit Sub
        Dim Largeur, Hauteur As Single
        Dim nSize As Double
        Dim bInvertForRotation As Boolean = False
        Dim rotation As RotateFlipType = RotateFlipType.RotateNoneFlipNone
        Select Case field.WritingDirection
            Case 4
                rotation = RotateFlipType.Rotate270FlipNone
                bInvertForRotation = True
            Case 1
                rotation = RotateFlipType.Rotate180FlipNone
            Case 3
                rotation = RotateFlipType.Rotate90FlipNone
                bInvertForRotation = True
        End Select
        Dim dpiX As Single
        Dim dpiY As Single
        ' When the barcode is turned a quarter turn, the module width runs along the device's Y
        ' axis, so the two DPI values are swapped.
        If bInvertForRotation Then
            dpiX = nLogPixelY
            dpiY = nLogPixelX
        Else
            dpiX = nLogPixelX
            dpiY = nLogPixelY
        End If
        nSize = field.XDim
        If nSize = 0 Then
            nSize = 1
        End If
        ' XDim is taken in quarter millimetres (0 means 1). At 600 dpi, 1/4/25.4*600 = 5.9 rounds
        ' to a 6-pixel module, 6*2.5 gives 15, and a YDim of 10 mm gives 236 pixels.
        nSize = nSize / 4 / 25.4 * dpiX
        Dim nSizeNormal As Integer = CInt(nSize)
        Dim BarHauteur As Integer = CInt(Ceiling((nSizeNormal * 2.5)))
        Dim longueur As Integer = CInt(field.YDim / 25.4 * dpiY)
        Dim objBitMap As Bitmap = DrawBarcode2Of5Interleaved(field.Info, longueur, nSizeNormal, BarHauteur)

        Largeur = CSng(objBitMap.Width / dpiX * 25.4)
        Hauteur = field.YDim
        ' The bitmap is tagged with the device DPI and drawn at its pixel size converted to
        ' millimetres, so one bitmap pixel lands on one device pixel.
        objBitMap.SetResolution(nLogPixelX, nLogPixelY)

        objBitMap.RotateFlip(rotation)

        Dim XPos As Single
        Dim YPos As Single
        XPos = field.XPos + Printer.dx
        YPos = field.YPos + Printer.dy

        ' The anchor is shifted by the rotated footprint; unrotated, YPos is reduced by the
        ' height, so the field position marks the bottom-left corner.
        Select Case field.WritingDirection
            Case 4
                XPos -= Hauteur
                YPos -= Largeur
            Case 1
                XPos -= Largeur
            Case 3
            Case Else
                YPos -= Hauteur
        End Select

        Try
            MyGraphics.DrawImage(objBitMap, XPos, YPos, CSng(objBitMap.Width / nLogPixelX * 25.4), CSng(objBitMap.Height / nLogPixelY * 25.4))
        Catch ex As Exception
            GGlobal.Trace(GBasicCS.TraceLevel.Error, "Erreur DrawBarcode x={0} y={1} : {2}", XPos, YPos, ex)
        End Try

        objBitMap.Dispose()

        ' Style 1 also calls EditReadableBC with the field's unshifted position.
        If field.Style = 1 Then
            EditReadableBC(field.Info, field.XPos, field.YPos, field.WritingDirection)
        End If
    End Sub

    ''' <summary>
    ''' Returns True with nothing drawn when there is no current access control or the request is
    ''' not concerned, and False on error; PrintPage ignores the result.
    ''' </summary>
    Private Function EditAccessControlBarcode(ByVal Request As GRequest) As Boolean
        If GAccessControl.CurrentAccessControl Is Nothing Then Return True

        Dim cpbpr As CreateBarcodePermissionsView = GAccessControl.CurrentAccessControl.CreateBarcodePermissions(Request)
        Select Case cpbpr.Status
            Case CreateBarcodePermissionsStatusEnum.CpbprError
                Return False
            Case CreateBarcodePermissionsStatusEnum.CpbprNotConcerned
                Return True
        End Select

        EditBarCodeField(cpbpr.BarcodePrintData)

        If Not String.IsNullOrEmpty(cpbpr.HumanReadableInformation) Then
            With cpbpr.BarcodePrintData
                EditReadableBC(cpbpr.HumanReadableInformation, cpbpr.BarcodePrintData.XPos, cpbpr.BarcodePrintData.YPos, cpbpr.BarcodePrintData.WritingDirection)
            End With
        End If

        Return True

    End Function

    ''' <summary>
    ''' Prints the current Fields with no request, so PrintPage skips the access-control barcode.
    ''' </summary>
    Friend Sub StartTestPrint()
        CurrentEditRequest = Nothing
        StartPrint()
    End Sub

    ''' <summary>
    ''' Each job gets new PrinterSettings for the stored name and a StandardPrintController, which
    ''' prints without a status dialog. HasMorePages is never set, so each job is one page.
    ''' </summary>
    Private Sub StartPrint()

        GGlobal.Trace(GBasicCS.TraceLevel.Verbose, "Print - Begin")
        Dim PrinSet As New PrinterSettings
        PrinSet.PrinterName = _printerName

        With PrintDoc
            .PrinterSettings = PrinSet
            .PrintController = New System.Drawing.Printing.StandardPrintController
            .Print()
        End With
        GGlobal.Trace(GBasicCS.TraceLevel.Verbose, "Print - End")

    End Sub

    ''' <summary>
    ''' Holds the page's Graphics only during the graphics pass; it is Nothing at all other times.
    ''' </summary>
    Dim MyGraphics As System.Drawing.Graphics

    ''' <summary>
    ''' The scale passed to PrintContext is pixels per millimetre from the vertical DPI: 600 dpi
    ''' gives about 23.62.
    ''' </summary>
    Private Sub PrintDoc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDoc.PrintPage
        With e.Graphics
            nLogPixelX = .DpiX
            nLogPixelY = .DpiY

            _printContext = New PrintContext(0, 0, nLogPixelY / 25.4)

            ' Once PageUnit is millimetres, every Graphics coordinate and size in the drawing
            ' methods is read in millimetres.
            .PageUnit = GraphicsUnit.Millimeter
        End With

        MyGraphics = e.Graphics

        If CurrentEditRequest IsNot Nothing Then
            EditAccessControlBarcode(CurrentEditRequest)
        End If

        ' The graphics pass must come first: while an HDC is held, the Graphics object cannot be
        ' used until ReleaseHdc. MyGraphics is therefore cleared before GetHdc.
        EditFields(True)

        MyGraphics = Nothing

        hDC = e.Graphics.GetHdc

        EditFields(False)

        e.Graphics.ReleaseHdc(hDC)
    End Sub


    Public Overrides Sub Dispose()

    End Sub


End Class
