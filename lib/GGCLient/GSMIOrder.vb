''' <summary>
''' A more-info value of an order operation.
''' </summary>
Public Class GSMIOrder
    Public Companycode As New GBasic.GBString
    Public MoreInfoCompanyCode As New GBasic.GBString
    Public MoreInfoCode As New GBasic.GBString
    Public NumOrder As Integer
    Public Info As New GBasic.GBString
End Class
