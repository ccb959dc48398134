''' <summary>
''' Result of EncodeKeycard.
''' </summary>
Public Class EncodeKeycardResponseView
End Class
