''' <summary>
''' The client layer's settings: the codes of the information lists that hold client and order labels
''' (section [Lists] of INI\GGCLient.ini).
''' </summary>
Partial Public Class GCConfig
    Public InfoListCountry As New GBasic.GBString
    Public InfoListNationality As New GBasic.GBString
    Public InfoListIdentity As New GBasic.GBString
    Public InfoListHeading As New GBasic.GBString
    Public OrderStatusList As New GBasic.GBString
    Public OrderSourceList As New GBasic.GBString
    Public OrderCancelReasonList As New GBasic.GBString

    Friend Sub Read(ByVal cfg As GBasic.GConfig)
        For Each f As Reflection.FieldInfo In GetType(GCConfig).GetFields()
            Dim v As String = ""
            cfg.ReadString("Lists", f.Name, "", v, False)
            CType(f.GetValue(Me), GBasic.GBString).Value = v
        Next
    End Sub
End Class
