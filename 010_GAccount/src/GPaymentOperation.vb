''' <summary>
''' One payment of a till session in the accounting data base.
''' </summary>
Public Class GPaymentOperation
    Public CompanyCode As New GBasic.GBString
    Public CashState_InternalRef As New GBasic.GBString
    Public InternalRef As Double
    Public TransactionCode As Double
    Public OperationDate As New GBasic.GBDate
    Public OperationType As GSale.GDeclaration.EOperation
    Public Amount As New GBasic.GBDouble
    Public Difference As New GBasic.GBDouble
    Public MainCurrencyCode As New GBasic.GBString
    Public CurrencyCode As New GBasic.GBString
    Public CurrencyAmount As New GBasic.GBDouble
    Public PaymentTypeCode As New GBasic.GBString
    Public ContractCustomerCompanyCode As New GBasic.GBString
    Public ContractCustomerCode As New GBasic.GBString
    Public Voucher As New GBasic.GBString
    Public ClientCompanyCode As New GBasic.GBString
    Public ClientCode As New GBasic.GBString
    Public ExternalRef As New GBasic.GBString

    ''' <summary>
    ''' Hands this instance to MAccount.AddNewPaymentOperation, which does all the work. GCommit is
    ''' passed through unchanged, and the result is whatever that call returns.
    ''' </summary>
    Public Function AddNew(ByVal GCommit As Boolean) As Boolean
        AddNew = MAccount.AddNewPaymentOperation(Me, GCommit)
    End Function

    ''' <summary>
    ''' Inside this method the InternalRef parameter hides the field of the same name, so MAccount
    ''' receives the parameter's value. The payment itself is identified by passing Me.
    ''' </summary>
    Public Function LinkPaymentMoreInfo(ByVal MoreInfoCompanyCode As GBasic.GBString, ByVal MoreInfoCode As GBasic.GBString, ByVal InternalRef As Double, ByVal Info As GBasic.GBString, ByVal GCommit As Boolean) As Boolean
        LinkPaymentMoreInfo = MAccount.LinkPaymentMoreInfo(Me, MoreInfoCompanyCode, MoreInfoCode, InternalRef, Info, GCommit)
    End Function
End Class
