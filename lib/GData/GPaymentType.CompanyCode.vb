Partial Public Class GPaymentType
    ''' <summary>
    ''' FindPaymentType fills only Code, Label and DisplayOrder, never this field.
    ''' </summary>
    Public CompanyCode As New GBasic.GBString
End Class
