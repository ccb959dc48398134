''' <summary>
''' A kind of extra information asked at sale time (badge number, name, ...).
''' </summary>
Public Class GMoreInfo
    Public CompanyCode As New GBasic.GBString
    Public Code As New GBasic.GBString
End Class
