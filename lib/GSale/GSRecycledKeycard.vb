''' <summary>
''' A key card taken back during a till session.
''' </summary>
Public Class GSRecycledKeycard
    Public InternalRef As New GBasic.GBDouble
    Public SerialNumber As New GBasic.GBString
    Public RecycledDate As New GBasic.GBDate
End Class
