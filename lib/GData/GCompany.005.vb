Partial Public Class GCompany
    ''' <summary>The features the company's licence allows: codes separated by ";".</summary>
    Public Rights As New GBasic.GBString
    Public AutomaticMoreInfoCancel As New GBasic.GBBoolean

    Public Function Allow(ByVal Feature As String) As Boolean
        Return Array.IndexOf(Rights.Value.Split(";"c), Feature) >= 0
    End Function
End Class
