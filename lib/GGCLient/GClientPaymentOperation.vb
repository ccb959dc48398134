''' <summary>
''' A payment of a client kept in the client's history (table ClientPaymentOperation).
''' </summary>
Public Class GClientPaymentOperation
    Public CompanyCode As New GBasic.GBString
    Public CashState_InternalRef As New GBasic.GBString
    ''' <summary>
    ''' With CompanyCode and CashState_InternalRef, this is the key that LinkClientPaymentMoreInfo
    ''' copies into its ClientPaymentOperation_ columns.
    ''' </summary>
    Public InternalRef As Double
    Public AccountingDate As New GBasic.GBDate
    Public OperationDate As New GBasic.GBDate
    Public OperationType As Integer
    Public TransactionCode As Double
    Public CashDeskCode As New GBasic.GBString
    Public CashDeskModelCode As New GBasic.GBString
    Public UserCode As New GBasic.GBString
    Public Amount As New GBasic.GBDouble
    Public Difference As New GBasic.GBDouble
    Public CurrencyAmount As New GBasic.GBDouble
    Public Deposit As New GBasic.GBDouble
    Public RateTax As New GBasic.GBDouble
    Public TaxAmount As New GBasic.GBDouble
    Public MainCurrencyCode As New GBasic.GBString
    Public CurrencyCode As New GBasic.GBString
    Public PaymentTypeCode As New GBasic.GBString
    Public TicketCompanyCode As New GBasic.GBString
    Public TicketCode As New GBasic.GBString
    Public TicketMinUnit As Integer
    Public TicketLabel As New GBasic.GBString
    Public TicketPrice As New GBasic.GBDouble
    Public TicketQuantity As Integer
    Public TicketUsage As Integer
    Public NumFirstTicket As Double
    Public NumControlTicket As Double
    Public StartValidityDate As New GBasic.GBDate
    Public EndValidityDate As New GBasic.GBDate
    Public PriceGroupCompanyCode As New GBasic.GBString
    Public PriceGroupCode As New GBasic.GBString
    Public ContractCustomerCompanyCode As New GBasic.GBString
    Public ContractCustomerCode As New GBasic.GBString
    Public Voucher As New GBasic.GBString
    Public ClientCompanyCode As New GBasic.GBString
    Public ClientCode As New GBasic.GBString
    Public OrderCompanyCode As New GBasic.GBString
    Public OrderCode As New GBasic.GBString
    Public MSaleOperation_CompanyCode As New GBasic.GBString
    Public MSaleOperation_CashStateRef As New GBasic.GBString
    Public MSaleOperation_InternalRef As Double

    ''' <summary>
    ''' Inserts this payment as one ClientPaymentOperation row; False is GGC.Insert's failure passed
    ''' on.
    ''' </summary>
    Public Function AddNew(ByVal GCommit As Boolean) As Boolean
        Return (New GGCGlobal).GGC.Insert("ClientPaymentOperation", Me)
    End Function

    ''' <summary>
    ''' Keeps one more-info token with the client's payment.
    ''' </summary>
    Public Function LinkClientPaymentMoreInfo(ByVal MoreInfoCompanyCode As GBasic.GBString, ByVal MoreInfoCode As GBasic.GBString, ByVal InternalRef As Double, ByVal Info As GBasic.GBString, ByVal GCommit As Boolean) As Boolean
        ' The parameter InternalRef hides the field, so Me.InternalRef is the payment's reference
        ' and plain InternalRef is the token's own. Values bind to @p0 to @p6 in order. For
        ' example, payment (A, C1, 5) with token reference 1 gives the row A, C1, 5, company,
        ' code, 1, Info.
        Return (New GGCGlobal).GGC.Execute("INSERT INTO ClientPaymentMoreInfo (ClientPaymentOperation_CompanyCode, ClientPaymentOperation_CashStateRef, ClientPaymentOperation_InternalRef, MoreInfoCompanyCode, MoreInfoCode, InternalRef, Info) VALUES (@p0,@p1,@p2,@p3,@p4,@p5,@p6)", CompanyCode.Value, CashState_InternalRef.Value, Me.InternalRef, MoreInfoCompanyCode.Value, MoreInfoCode.Value, InternalRef, Info.Value)
    End Function
End Class
