''' <summary>
''' A company and the features its licence rights allow (Rights: codes separated by ';').
''' </summary>
Public Class GCompany
    Public Code As New GBasic.GBString
    Public Rights As New GBasic.GBString
    Public AutomaticMoreInfoCancel As New GBasic.GBBoolean

    Public Function Allow(ByVal Feature As String) As Boolean
        Return Array.IndexOf(Rights.Value.Split(";"c), Feature) >= 0
    End Function
End Class
