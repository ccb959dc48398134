''' <summary>A monetic card as CheckMagCard read it: its number, credit and expiry date.</summary>
Public Class GCardInfo
    Public CardId As String = ""
    Public Balance As Decimal
    Public ExpiryDate As Date
    Public IsKeyCard As Boolean
End Class
