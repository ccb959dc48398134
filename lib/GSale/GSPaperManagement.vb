''' <summary>
''' A run of paper loaded in a till session.
''' </summary>
Public Class GSPaperManagement
    Public PaperCompanyCode As New GBasic.GBString
    Public PaperCode As New GBasic.GBString
    Public InternalRef As Double
    Public StartNum As Integer
    Public EndNum As Integer
    Public Quantity As Integer
End Class
