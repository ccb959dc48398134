''' <summary>
''' One credit loaded on a card during a till session.
''' </summary>
Public Class GCreditTemposki
    Public CompanyCode As New GBasic.GBString
    Public CashState_InternalRef As New GBasic.GBString
    Public InternalRef As Double
    Public TransactionCode As Double
    Public OperationDate As New GBasic.GBDate
    Public CardNumber As Double
    Public BarCode As New GBasic.GBString
    Public Credit As New GBasic.GBDouble

    Public Function AddNew(ByVal GCommit As Boolean) As Boolean
        AddNew = MAccount.AddNewCreditTemposki(Me, GCommit)
    End Function
End Class
