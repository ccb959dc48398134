''' <summary>
''' A customer type (consumer category).
''' </summary>
Public Class GCustomerType
End Class
