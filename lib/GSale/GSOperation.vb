''' <summary>
''' One operation of a till session (sale, payment, order, transaction), with its more-info,
''' supports and printer errors.
''' </summary>
Public Class GSOperation
    Public CompanyCode As New GBasic.GBString
    Public SCashState_InternalRef As New GBasic.GBString
    Public InternalRef As Double
    ''' <summary>
    ''' FindFirstSSaleMoreInfoLinkSale uses this as the InternalRef of the linked sale in the same
    ''' session.
    ''' </summary>
    Public MainInternalRef As Double
    Public PaymentInternalRef As Double
    Public TransactionCode As Double
    ''' <summary>
    ''' Aliases share values, so an operation stored as Sale reads back as ReportTicket, which is 2.
    ''' </summary>
    Public OperationType As GDeclaration.EOperation
    Public OperationDate As New GBasic.GBDate
    Public CashDeskCode As New GBasic.GBString
    Public CashDeskModelCode As New GBasic.GBString
    Public UserCode As New GBasic.GBString
    Public Quantity As Short
    Public Amount As New GBasic.GBDouble
    Public Difference As New GBasic.GBDouble
    Public CurrencyAmount As New GBasic.GBDouble
    Public TaxRate As New GBasic.GBDouble
    Public DiscountRate As New GBasic.GBDouble
    Public Deposit As New GBasic.GBDouble
    Public MainCurrencyCode As New GBasic.GBString
    Public CurrencyCode As New GBasic.GBString
    Public PaymentTypeCode As New GBasic.GBString
    Public TicketCompanyCode As New GBasic.GBString
    Public TicketCode As New GBasic.GBString
    Public TicketMinUnit As Integer
    Public TicketLabel As New GBasic.GBString
    Public TicketPrice As New GBasic.GBDouble
    Public CurrencyTicketPrice As New GBasic.GBDouble
    Public Usage As Integer
    Public NumberOfUnit As Integer
    Public NumFirstTicket As Double
    Public NumControlTicket As Double
    Public RealNumberOfPrinted As Short
    Public RealNumberOfDuplicate As Short
    Public StartValidityDate As New GBasic.GBDate
    Public EndValidityDate As New GBasic.GBDate
    Public PriceGroupCode As New GBasic.GBString
    Public ContractCustomerCode As New GBasic.GBString
    Public Voucher As New GBasic.GBString
    Public ClientCompanyCode As New GBasic.GBString
    Public ClientCode As New GBasic.GBString
    Public OrderCompanyCode As New GBasic.GBString
    Public OrderCode As New GBasic.GBString
    Public ExternalRef As New GBasic.GBString
    Public IsAlreadyStored As New GBasic.GBBoolean

    ''' <summary>
    ''' There is one cursor per child list, so a more-info walk and a support walk can run side by
    ''' side.
    ''' </summary>
    Private ReadOnly MoreInfos As New GSCursor, LinkMoreInfos As New GSCursor, Supports As New GSCursor
    Private ReadOnly Errors As New GSCursor, PaymentMoreInfos As New GSCursor
    ''' <summary>
    ''' This is the suffix shared by the more-info, support and payment more-info queries, binding
    ''' company, session and this operation's InternalRef.
    ''' </summary>
    Private Const Key As String = " WHERE CompanyCode=@p0 AND SCashState_InternalRef=@p1 AND SOperation_InternalRef=@p2"

    ''' <summary>
    ''' The operation's more-info tokens; OnlyCode restricts them to one code, NumOrder to one line.
    ''' </summary>
    Public Function FindFirstSSaleMoreInfo(ByRef MoreInfo As GSSaleMoreInfo, ByVal WithLinked As Boolean, ByVal OnlyCode As GBasic.GBString, ByVal NumOrder As Short) As Boolean
        ' The same ordered value list is always passed, with the fourth value "" when no code is
        ' given, so @p3 only matters once Code=@p3 is appended.
        Dim Sql As String = "SELECT * FROM SSaleMoreInfo" & Key
        If OnlyCode IsNot Nothing Then Sql &= " AND Code=@p3"
        ' NumOrder 0 means all lines; otherwise the number is written into the SQL directly, so
        ' OnlyCode "X" with NumOrder 3 adds "AND Code=@p3 AND NumOrder=3".
        If NumOrder <> 0 Then Sql &= " AND NumOrder=" & NumOrder
        Return MoreInfos.First(Sql & " ORDER BY NumOrder, InternalRef", MoreInfo, CompanyCode.Value, SCashState_InternalRef.Value, InternalRef, If(OnlyCode Is Nothing, "", OnlyCode.Value))
    End Function

    ''' <summary>
    ''' This continues the cursor of the last FindFirstSSaleMoreInfo call.
    ''' </summary>
    Public Function FindNextSSaleMoreInfo(ByRef MoreInfo As GSSaleMoreInfo, ByVal WithLinked As Boolean) As Boolean
        Return MoreInfos.Next(MoreInfo)
    End Function

    ''' <summary>
    ''' The more-info tokens of one code on this operation and on the sale it is linked to.
    ''' </summary>
    Public Function FindFirstSSaleMoreInfoLinkSale(ByVal Code As GBasic.GBString, ByRef MoreInfo As GSSaleMoreInfo) As Boolean
        ' IN (@p2,@p3) takes this operation's tokens and the linked sale's tokens. Ordering is by
        ' NumOrder alone, so the order among rows with equal NumOrder is not fixed.
        Return LinkMoreInfos.First("SELECT * FROM SSaleMoreInfo WHERE CompanyCode=@p0 AND SCashState_InternalRef=@p1 AND SOperation_InternalRef IN (@p2,@p3) AND Code=@p4 ORDER BY NumOrder", MoreInfo, CompanyCode.Value, SCashState_InternalRef.Value, InternalRef, MainInternalRef, Code.Value)
    End Function

    Public Function FindNextSSaleMoreInfoLinkSale(ByRef MoreInfo As GSSaleMoreInfo) As Boolean
        Return LinkMoreInfos.Next(MoreInfo)
    End Function

    Public Function FindFirstSSaleSupport(ByRef Support As GSSaleSupport) As Boolean
        ' Supports are ordered by NumOrder.
        Return Supports.First("SELECT * FROM SSaleSupport" & Key & " ORDER BY NumOrder", Support, CompanyCode.Value, SCashState_InternalRef.Value, InternalRef)
    End Function

    Public Function FindNextSSaleSupport(ByRef Support As GSSaleSupport) As Boolean
        Return Supports.Next(Support)
    End Function

    Public Function FindFirstSError(ByRef SError As GSError) As Boolean
        ' SError links to the operation through its own InternalRef column rather than
        ' SOperation_InternalRef, so the shared Key suffix does not apply; errors are ordered by
        ' ErrorInternalRef.
        Return Errors.First("SELECT * FROM SError WHERE CompanyCode=@p0 AND SCashState_InternalRef=@p1 AND InternalRef=@p2 ORDER BY ErrorInternalRef", SError, CompanyCode.Value, SCashState_InternalRef.Value, InternalRef)
    End Function

    Public Function FindNextSError(ByRef SError As GSError) As Boolean
        Return Errors.Next(SError)
    End Function

    Public Function FindFirstSPaymentMoreInfo(ByRef MoreInfo As GSPaymentMoreInfo, ByVal OnlyCode As GBasic.GBString) As Boolean
        ' This follows the same code filter and placeholder scheme as FindFirstSSaleMoreInfo,
        ' without a line filter.
        Dim Sql As String = "SELECT * FROM SPaymentMoreInfo" & Key
        If OnlyCode IsNot Nothing Then Sql &= " AND Code=@p3"
        Return PaymentMoreInfos.First(Sql & " ORDER BY InternalRef", MoreInfo, CompanyCode.Value, SCashState_InternalRef.Value, InternalRef, If(OnlyCode Is Nothing, "", OnlyCode.Value))
    End Function

    ''' <summary>
    ''' This continues the cursor of the last FindFirstSPaymentMoreInfo call.
    ''' </summary>
    Public Function FindNextSPaymentMoreInfo(ByRef MoreInfo As GSPaymentMoreInfo) As Boolean
        Return PaymentMoreInfos.Next(MoreInfo)
    End Function
End Class
