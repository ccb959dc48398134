''' <summary>
''' Base of the customer-display drivers: the host makes one from its GDisplay, calls Init, then
''' shows lines with Display.
''' </summary>
Public MustInherit Class GDisplayDriver
    Protected m_Display As GDisplay

    Public Sub New(ByVal Display As GDisplay)
        m_Display = Display
    End Sub

    Public MustOverride Function Init() As Boolean
    Public MustOverride Function Clear() As Boolean
    Public MustOverride Function Display(ByVal Line1 As String, ByVal Line2 As String) As Boolean
    Public MustOverride Sub Dispose()
End Class
