''' <summary>
''' A block contract: the price group and the calendar its sales are invoiced under.
''' </summary>
Public Class GContract
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
    Public Group_CompanyCode As New GBasic.GBString
    Public Group_Code As New GBasic.GBString
    Public Group_Type As New GBasic.GBString
    Public Calendar_CompanyCode As New GBasic.GBString
    Public Calendar_Code As New GBasic.GBString
    Public Calendar_Type As New GBasic.GBInteger
End Class
