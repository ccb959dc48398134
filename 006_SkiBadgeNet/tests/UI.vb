''' <summary>
''' Answers the program's modal windows in order while a job runs: each step names the window it
''' expects (its type name; MessageBoxForm for a MsgBox) and acts on it. A window no step expects
''' is closed and noted, so a job that strays ends instead of waiting.
''' </summary>
Module UI
    Public Messages As New List(Of String)
    Public Receipt As String = ""
    Private Steps As Queue(Of KeyValuePair(Of String, Action(Of Form)))
    Private Seen As New HashSet(Of Form)

    Public Function [Step](ByVal FormName As String, ByVal Act As Action(Of Form)) As KeyValuePair(Of String, Action(Of Form))
        Return New KeyValuePair(Of String, Action(Of Form))(FormName, Act)
    End Function

    Public Sub Run(ByVal Job As Action, ByVal ParamArray Script() As KeyValuePair(Of String, Action(Of Form)))
        Messages.Clear() : Receipt = ""
        Steps = New Queue(Of KeyValuePair(Of String, Action(Of Form)))(Script)
        Dim t As New Timer With {.Interval = 40}
        AddHandler t.Tick, AddressOf Tick
        t.Start()
        Try
            Job()
        Finally
            t.Stop() : t.Dispose()
            ' Windows the job left undisposed are disposed here, on this thread, not by the finalizer.
            For Each f As Form In Seen
                f.Dispose()
            Next
            Seen.Clear()
        End Try
        Assert.Empty(Steps.Select(Function(s) s.Key))
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim f As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible)
        If f Is Nothing Then Return
        Seen.Add(f)
        If f.GetType().Name = "MessageBoxForm" Then
            Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Dim txt As String = CStr(fi.GetValue(f))
            If Not Messages.Contains(txt) OrElse Messages.LastOrDefault() <> txt Then Messages.Add(txt)
        End If
        If Steps.Count > 0 AndAlso Steps.Peek().Key = f.GetType().Name Then
            ' Acts after the tick returns, so a window the action opens gets its own ticks.
            Dim act As Action(Of Form) = Steps.Dequeue().Value
            f.BeginInvoke(New MethodInvoker(Sub() act(f)))
        ElseIf Steps.Count = 0 OrElse f.GetType().Name = "MessageBoxForm" And Steps.Peek().Key <> "MessageBoxForm" Then
            Messages.Add("unexpected " & f.GetType().Name)
            f.DialogResult = DialogResult.Cancel
            f.Close()
        End If
    End Sub

    Public Function Ctl(ByVal f As Form, ByVal Name As String) As Control
        Return f.Controls.Find(Name, True)(0)
    End Function

    ''' <summary>Clicks a button of the window.</summary>
    Public Function Click(ByVal FormName As String, ByVal Button As String) As KeyValuePair(Of String, Action(Of Form))
        Return [Step](FormName, Sub(f) CType(Ctl(f, Button), Button).PerformClick())
    End Function

    ''' <summary>Answers a MsgBox.</summary>
    Public Function Answer(ByVal Result As DialogResult) As KeyValuePair(Of String, Action(Of Form))
        Return [Step]("MessageBoxForm", Sub(f) f.DialogResult = Result)
    End Function

    ''' <summary>Double-clicks the list entry whose text holds Text.</summary>
    Public Function Pick(ByVal FormName As String, ByVal List As String, ByVal Text As String) As KeyValuePair(Of String, Action(Of Form))
        Return [Step](FormName, Sub(f)
                                    Dim l As ListBox = CType(Ctl(f, List), ListBox)
                                    l.SelectedIndex = Enumerable.Range(0, l.Items.Count).First(Function(i) l.GetItemText(l.Items(i)).Contains(Text))
                                    GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(l, {EventArgs.Empty})
                                End Sub)
    End Function

    Public Function Confirm(ByVal Quantity As Integer) As KeyValuePair(Of String, Action(Of Form))
        Return [Step]("frmConfirmTicket", Sub(f)
                                              CType(Ctl(f, "numQuantity"), NumericUpDown).Value = Quantity
                                              f.DialogResult = DialogResult.Yes
                                          End Sub)
    End Function

    Public Function ReadReceipt() As KeyValuePair(Of String, Action(Of Form))
        Return [Step]("frmReceipt", Sub(f)
                                        Receipt = Ctl(f, "txtDisplay").Text
                                        f.Close()
                                    End Sub)
    End Function
End Module
