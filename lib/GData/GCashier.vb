''' <summary>
''' The user working at a cash desk.
''' </summary>
Public Class GCashier
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
End Class
