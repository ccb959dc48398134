''' <summary>A row of the main data base's PaymentType table.</summary>
Public Class GPaymentType
    Public Code As New GBasic.GBString
    Public Label As New GBasic.GBString
    Public DisplayOrder As Short
End Class
