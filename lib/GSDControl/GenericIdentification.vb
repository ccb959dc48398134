''' <summary>
''' A data carrier known by an identificator of some type (a number typed or read as text).
''' </summary>
Public Class GenericIdentification
    Inherits Identification

    Public Type As String = ""
    Public Identificator As String

    Public Sub New(ByVal Identificator As String)
        Me.Identificator = Identificator
    End Sub
End Class
