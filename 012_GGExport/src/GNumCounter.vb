''' <summary>A numbering counter: its current value steps by StepValue up to (or down to) EndValue.</summary>
Friend Class GNumCounter
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
    Public Comment As New GBasic.GBString
    Public CurrentValue As New GBasic.GBDouble
    Public EndValue As New GBasic.GBDouble
    Public StepValue As New GBasic.GBDouble

    ''' <summary>
    ''' The check is left to GMNumCounter, given the current, end and step values.
    ''' </summary>
    Public ReadOnly Property IsExceeded() As Boolean
        Get
            Return GGlobal.MNumCounter.IsCurrentValueExceeded(CurrentValue.Value, EndValue.Value, StepValue.Value)
        End Get
    End Property

    ''' <summary>
    ''' Opens the counter's editor (modal or not): its current, end and step values; OK saves them.
    ''' </summary>
    Public Sub Show(ByVal Modal As Boolean)
        Dim Form As New Form With {.Text = Code.Value & " - " & Label.Value, .FormBorderStyle = FormBorderStyle.FixedDialog, .ClientSize = New Size(260, 130), .StartPosition = FormStartPosition.CenterScreen}
        Dim Boxes As New List(Of TextBox)
        ' Three boxes stacked 30 pixels apart (y = 10, 40, 70) in the order current, end, step;
        ' the closing handler reads them back by these indexes.
        For Each Value As GBasic.GBDouble In {CurrentValue, EndValue, StepValue}
            Dim Box As New TextBox With {.Text = CStr(Value.Value), .Location = New Point(10, 10 + 30 * Boxes.Count), .Width = 240}
            Boxes.Add(Box)
            Form.Controls.Add(Box)
        Next
        Dim OK As New Button With {.Text = "OK", .Location = New Point(175, 100), .DialogResult = DialogResult.OK}
        Form.Controls.Add(OK)
        Form.AcceptButton = OK
        ' Values are saved, with a committed Update, only when the form closes with OK; CDbl
        ' throws on text that isn't a number.
        AddHandler Form.FormClosed,
            Sub()
                If Form.DialogResult <> DialogResult.OK Then Return
                CurrentValue.Value = CDbl(Boxes(0).Text)
                EndValue.Value = CDbl(Boxes(1).Text)
                StepValue.Value = CDbl(Boxes(2).Text)
                GGlobal.MNumCounter.Update(Me, True)
            End Sub
        ' Modal blocks until the form closes; otherwise Show returns at once and the save happens
        ' later, when the form is closed.
        If Modal Then Form.ShowDialog() Else Form.Show()
    End Sub
End Class
