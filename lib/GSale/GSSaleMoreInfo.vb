''' <summary>
''' A more-info token of a sale operation (badge number, name, ...).
''' </summary>
Public Class GSSaleMoreInfo
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public InternalRef As Double
    Public Info As New GBasic.GBString
    Public Quantity As Short
    Public NumOrder As Short
    Public Store As New GBasic.GBBoolean
End Class
