Imports System.Reflection

''' <summary>
''' Base of the printer drivers: the host makes one from its GPrinter, calls Init, then hands it
''' requests to Edit (print) or Cancel.
''' </summary>
Public MustInherit Class GPrinterDriver
    Private ReadOnly m_Printer As GPrinter

    Public Sub New(ByVal Printer As GPrinter)
        m_Printer = Printer
    End Sub

    Public ReadOnly Property Printer() As GPrinter
        Get
            Return m_Printer
        End Get
    End Property

    Public MustOverride Function Init(ByVal bBatchMode As Boolean, ByRef errorMsg As String) As Boolean
    Public MustOverride Function ConfigureAndTest(ByVal allowConfig As Boolean) As Boolean
    Public MustOverride Function Cancel(ByVal Request As GRequest) As GDeclaration.ERequestStatus
    Public MustOverride Function GetStatus() As GDeclaration.ERequestStatus
    Public MustOverride Function Edit(ByVal Request As GRequest, ByRef StringToPrint As String) As GDeclaration.ERequestStatus
    Public MustOverride Sub Dispose()

    ''' <summary>
    ''' Adds the readable text of a barcode drawn at X, Y (its bottom left corner, unrotated) to the
    ''' driver's fields of the page (its List(Of GRField) named Fields), as a text field 3 mm high
    ''' just under the bars; Direction is the barcode's code (1: 180°, 3: 90°, 4: 270°).
    ''' </summary>
    Protected Sub EditReadableBC(ByVal Text As String, ByVal X As Integer, ByVal Y As Integer, ByVal Direction As Integer)
        Dim fi As FieldInfo = Me.GetType().GetField("Fields", BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
        Dim fields As List(Of GRField) = If(fi Is Nothing, Nothing, TryCast(fi.GetValue(Me), List(Of GRField)))
        If fields Is Nothing Then Return
        Dim angle As Integer = 0
        Select Case Direction
            Case 1 : angle = 180
            Case 3 : angle = 90
            Case 4 : angle = 270
        End Select
        fields.Add(New GRField With {.FieldType = GDeclaration.EFieldType.ETFieldString, .Info = Text, .XPos = X + Printer.dx, .YPos = Y + Printer.dy, .YDim = 3, .WritingDirection = angle})
    End Sub
End Class
