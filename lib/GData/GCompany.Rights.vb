''' <summary>
''' The features a company's licence rights allow (Rights: codes separated by ';').
''' </summary>
Partial Public Class GCompany
    Public Rights As New GBasic.GBString
    Public AutomaticMoreInfoCancel As New GBasic.GBBoolean

    Public Function Allow(ByVal Feature As String) As Boolean
        Return Array.IndexOf(Rights.Value.Split(";"c), Feature) >= 0
    End Function
End Class
