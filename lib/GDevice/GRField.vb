Imports System.Drawing

''' <summary>
''' One field printed on a ticket, at XPos, YPos millimetres. Its Info is the text, the image
''' file, the barcode's digits or the date format. For text, YDim is the character height in
''' millimetres (3 when 0), Style the font style (1 bold, 2 italic, 4 underlined) and
''' WritingDirection the angle in degrees; for a barcode, XDim is the narrow bar in quarter
''' millimetres, YDim the bars' height, Style 1 adds the readable text.
''' </summary>
Partial Public Class GRField
    Public FieldType As GDeclaration.EFieldType
    Public Info As String = ""
    Public XPos As Integer
    Public YPos As Integer
    Public XDim As Integer
    Public YDim As Integer
    Public WritingDirection As Integer
    Public Format As Integer
    Public Style As Integer

    Public ReadOnly Property Location() As PointF
        Get
            Return New PointF(XPos, YPos)
        End Get
    End Property

    Public Function MakePrintTextParam() As GBasicCS.Barcode.PrintTextParam
        Return New GBasicCS.Barcode.PrintTextParam("Arial", If(YDim > 0, YDim, 3), CType(Style, FontStyle), WritingDirection)
    End Function

    Friend Sub CopyTo(ByVal Field As GRField)
        Field.FieldType = FieldType
        Field.Info = Info
        Field.XPos = XPos
        Field.YPos = YPos
        Field.XDim = XDim
        Field.YDim = YDim
        Field.WritingDirection = WritingDirection
        Field.Format = Format
        Field.Style = Style
    End Sub
End Class
