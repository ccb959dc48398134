Imports GDevice

''' <summary>
''' Shows the driver's printer and prints a test page on it: a text, the date and an
''' Interleaved 2-of-5 barcode with its readable text. Captions come from the driver's message
''' data base (domain EConfigTest) when it holds them.
''' </summary>
Friend Class frmConfigureAndTest
    Friend ObjPr As GGDrvWinPrinter

    Private Sub frmConfigureAndTest_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        SetCaption(Me, 1)
        SetCaption(lblText, 2)
        SetCaption(cmdTest, 3)
        SetCaption(cmdClose, 4)
        lblPrinter.Text = ObjPr.Printer.Param
    End Sub

    Private Shared Sub SetCaption(ByVal c As Control, ByVal Code As Integer)
        Dim s As String = GGlobal.MMessage.FindMessage(GGlobal.EGDomain.EConfigTest, Code)
        If s <> "" Then c.Text = s
    End Sub

    Private Sub cmdTest_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdTest.Click
        ObjPr.Fields = New List(Of GRField)
        ObjPr.Fields.Add(New GRField With {.FieldType = GDeclaration.EFieldType.ETFieldString, .Info = txtText.Text, .XPos = 10, .YPos = 10, .YDim = 5})
        ObjPr.Fields.Add(New GRField With {.FieldType = GDeclaration.EFieldType.ETFieldDate, .Info = "dd/mm/yyyy hh:nn", .XPos = 10, .YPos = 20})
        ObjPr.Fields.Add(New GRField With {.FieldType = GDeclaration.EFieldType.ETFieldBarCode, .Info = "0123456789", .XPos = 10, .YPos = 45, .XDim = 2, .YDim = 12, .Style = 1})
        Try
            ObjPr.StartTestPrint()
            lblResult.Text = "OK"
        Catch ex As Exception
            lblResult.Text = ex.Message
        End Try
    End Sub

    Private Sub cmdClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdClose.Click
        Close()
    End Sub
End Class
