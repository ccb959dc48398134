''' <summary>
''' A more-info token of a payment operation.
''' </summary>
Public Class GSPaymentMoreInfo
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public InternalRef As Double
    Public Info As New GBasic.GBString
End Class
