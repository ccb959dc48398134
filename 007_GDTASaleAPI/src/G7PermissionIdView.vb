''' <summary>The sale system's id of a permission: company, cash desk and serial, or a given UPId.</summary>
Public Class G7PermissionIdView
    Public Property Upid As String
    Public Property CompanyCode As String
    Public Property CashDeskCode As String
    Public Property SerialNumber As Long
End Class
