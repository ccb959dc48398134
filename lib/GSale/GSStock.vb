''' <summary>
''' A block of ticket paper used in a till session.
''' </summary>
Public Class GSStock
    Public PaperCompanyCode As New GBasic.GBString
    Public PaperCode As New GBasic.GBString
    Public InternalRef As Double
    Public StartNum As Integer
    Public EndNum As Integer
    Public Quantity As Integer
    Public NoPrintedPaperQty As Integer
    Public NPPQRemark As New GBasic.GBString
End Class
