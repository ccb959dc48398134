''' <summary>
''' A support (key card, paper ticket) a sale was printed on.
''' </summary>
Public Class GSSaleSupport
    Public SupportCode As New GBasic.GBString
    Public PaperCode As New GBasic.GBString
    Public NumOrder As Short
    Public PaperSource As Integer
    Public Quantity As Short
    Public RealQuantityUsed As Short
End Class
