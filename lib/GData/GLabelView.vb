''' <summary>A label in one language.</summary>
Public Class GLabelView
    Public Label As String
    Public Language As GDeclaration.EListLanguage

    ''' <summary>
    ''' Keeps the text and its language; GLocalizedLabel.AddNew stores both.
    ''' </summary>
    Public Sub New(ByVal Label As String, ByVal Language As GDeclaration.EListLanguage)
        Me.Label = Label
        Me.Language = Language
    End Sub
End Class
