''' <summary>
''' The status bar of a window: State writes a text in one of its panels.
''' </summary>
Public Class GStatusBar
    Inherits System.Windows.Forms.StatusStrip

    Public Sub State(ByVal Panel As Integer, ByVal Text As String)
        While Items.Count <= Panel
            Items.Add(New System.Windows.Forms.ToolStripStatusLabel)
        End While
        Items(Panel).Text = Text
    End Sub
End Class
