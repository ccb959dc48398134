''' <summary>
''' A key card taken back and recycled during a till session.
''' </summary>
Public Class GRecycledKeycard
    Public CompanyCode As New GBasic.GBString
    Public SCashState_InternalRef As New GBasic.GBString
    Public InternalRef As New GBasic.GBDouble
    Public SerialNumber As New GBasic.GBString
    Public RecycledDate As New GBasic.GBDate

    Public Function AddNew(ByVal GCommit As Boolean) As Boolean
        AddNew = MAccount.AddNewRecycledKeycard(Me, GCommit)
    End Function
End Class
