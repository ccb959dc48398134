Partial Public Class GCashDesk
    ''' <summary>
    ''' Created with the object, so its Value can be set at once.
    ''' </summary>
    Public CompanyCode As New GBasic.GBString
End Class
