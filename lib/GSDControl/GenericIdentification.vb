''' <summary>
''' An identification given by its identificator text.
''' </summary>
Public Class GenericIdentification
End Class
