''' <summary>A key and its value, as the order's DTA properties and attributes carry them.</summary>
Public Class StringPropertyView
    Public Property Key As String
    Public Property Value As String

    Public Sub New()
    End Sub

    Public Sub New(ByVal Key As String, ByVal Value As String)
        Me.Key = Key
        Me.Value = Value
    End Sub
End Class
