''' <summary>
''' A commission contract: the income group ticket it pays commission on, from StartCommDate.
''' </summary>
Public Class GContract
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public IGroupTicket_CompanyCode As New GBasic.GBString
    Public IGroupTicket_Code As New GBasic.GBString
    Public StartCommDate As New GBasic.GBDate
End Class
