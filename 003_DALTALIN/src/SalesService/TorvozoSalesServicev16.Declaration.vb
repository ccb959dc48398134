' Wraps a sales SOAP web service as a client object built on SoapHttpClientProtocol, keeping one
' completion callback field and, for some operations, one completion event each. The constructor
' takes the service address from the application settings, and the shadowed Url and
' UseDefaultCredentials properties work together through a private flag. When the address is a
' local file-system path, default credentials are switched on automatically. They are switched off
' again when the address later moves to a non-local one, unless the caller has assigned
' UseDefaultCredentials themselves. An authentication header value is stored alongside for callers
' to set before use.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="Torvozo.SalesService.v16", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesws")>  _
    Partial Public Class TorvozoSalesServicev16
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Backing store for AuthenticationHeaderValue; it stays Nothing until the property setter
        ''' assigns it, and this class neither copies nor checks the value.
        ''' </summary>
        Private authenticationHeaderValueField As AuthenticationHeader
        
        ''' <summary>
        ''' Each field of this SendOrPostCallback delegate type is dedicated to one service
        ''' operation, named by its prefix; the type is the one SynchronizationContext.Send and Post
        ''' accept, so a completion can be run on the caller's context.
        ''' </summary>
        Private UpdateContactOfOrderItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddContactToShiftTransactionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateContactOfTicketItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CheckDataCarrierReturnOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReturnDataCarriersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReturnCheckedDataCarriersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOrdersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetReservedOrdersOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOrdersCompressedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOrdersPagedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetReservedOrdersPagedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOrdersCompressedPagedOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTicketItemsByStatusChangeOperationCompleted As System.Threading.SendOrPostCallback
        
        Private SearchTicketItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetTicketItemDetailsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateOrderAttributesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateOrderItemAttributesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateTicketItemAttributesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RollbackOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DeleteConsumptionItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelReservedOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CommitReservedOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelOrderItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelOrderItemsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelTicketOrderItemsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateReservedOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UpdateReservedOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ValidateIdentificationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private BlockIdentificationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private UnblockIdentificationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetIdentificationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetIdentificationsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetIdentificationStatusOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetAllIdentificationConsumptionPricesOperationCompleted As System.Threading.SendOrPostCallback
        
        Private DetermineAvailableContingentOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReplaceTicketItemIdentificationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AddTicketItemIdentificationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RemoveTicketItemIdentificationOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalculateOrderItemPriceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalculateOrderPriceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateSinglePermissionTicketOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalculateConsumptionPriceOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateConsumptionItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CalculateRefundAmountOperationCompleted As System.Threading.SendOrPostCallback
        
        Private RefundTicketItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReserveItemOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetVersionOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetDynamicPricingRuleOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IdentificationFeasibilityCheckOperationCompleted As System.Threading.SendOrPostCallback
        
        Private IdentificationPinFeasibilityCheckOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ProductIdentificationFeasibilityCheckOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetIdentificationSerialNumberOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateOrderWithPaymentsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreateReservedOrderWithPaymentsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelOrderWithPaymentsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelOrderItemsWithPaymentsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelOrderItemWithPaymentsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelReservedOrderWithPaymentsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CancelTicketOrderItemsWithPaymentsOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CreatePendingOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private CommitPendingOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private ReplacePendingOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private AbortProductionOfPendingOrderOperationCompleted As System.Threading.SendOrPostCallback
        
        Private GetETicketInfosOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once a caller assigns UseDefaultCredentials through the shadowed property, or when
        ''' the constructor's address is not local; while true, a later Url change never clears
        ''' default credentials.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        ''' <summary>
        ''' Order matters here because Me.Url and Me.UseDefaultCredentials resolve to the shadowed
        ''' members of this class, not the base ones.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' Goes through the shadowed Url setter, so the local-to-remote credential check
            ' already runs during construction.
            Me.Url = My.MySettings.Default.DALTALIN_SalesService_Torvozo_SalesService
            If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
                ' This assignment goes through the shadowed setter, which also sets the flag to
                ' true, so it has to come before the next line.
                Me.UseDefaultCredentials = true
                ' Resets the flag that the previous line set, marking the credentials as automatic
                ' rather than caller-chosen; swapping these two lines would leave the flag true
                ' and stop the Url setter from ever clearing them.
                Me.useDefaultCredentialsSetExplicitly = false
            Else
                ' A non-local starting address counts as an explicit choice, so a later switch of
                ' Url never touches whatever UseDefaultCredentials holds.
                Me.useDefaultCredentialsSetExplicitly = true
            End If
        End Sub
        
        Public Property AuthenticationHeaderValue() As AuthenticationHeader
            Get
                Return Me.authenticationHeaderValueField
            End Get
            Set
                Me.authenticationHeaderValueField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadows hides the base Url, so the credential check runs only when the object is used
        ''' through a reference of this class type; code holding a base-class reference sets
        ''' MyBase.Url directly and skips it.
        ''' </summary>
        Public Shadows Property Url() As String
            Get
                Return MyBase.Url
            End Get
            Set
                ' All three conditions must hold, for example a start at a local file path with
                ' the flag false, followed by a new http address: the old address is local, the
                ' credentials were automatic, and the new address is not local, so default
                ' credentials are cleared.
                If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
                            AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
                            AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
                    ' Writes the base property directly so the flag stays false; going through the
                    ' shadowed setter would mark this automatic change as the caller's own.
                    MyBase.UseDefaultCredentials = false
                End If
                ' Assigned only after the check, because the check must read the old address from
                ' MyBase.Url before it is replaced.
                MyBase.Url = value
            End Set
        End Property
        
        ''' <summary>
        ''' Shadowed so every assignment by a caller can be recorded in the flag, which protects
        ''' that choice from the automatic clearing in the Url setter.
        ''' </summary>
        Public Shadows Property UseDefaultCredentials() As Boolean
            Get
                Return MyBase.UseDefaultCredentials
            End Get
            Set
                ' The value is passed straight to the base property; only the flag update below is
                ' added.
                MyBase.UseDefaultCredentials = value
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        ''' <summary>
        ''' Each of these events has a delegate type of its own named after its operation, letting
        ''' subscribers receive completion results for one operation without handling the others.
        ''' </summary>
        Public Event UpdateContactOfOrderItemCompleted As UpdateContactOfOrderItemCompletedEventHandler
        
        Public Event AddContactToShiftTransactionCompleted As AddContactToShiftTransactionCompletedEventHandler
        
        Public Event UpdateContactOfTicketItemCompleted As UpdateContactOfTicketItemCompletedEventHandler
        
        Public Event CheckDataCarrierReturnCompleted As CheckDataCarrierReturnCompletedEventHandler
        
        Public Event ReturnDataCarriersCompleted As ReturnDataCarriersCompletedEventHandler
        
        Public Event ReturnCheckedDataCarriersCompleted As ReturnCheckedDataCarriersCompletedEventHandler
        
        Public Event CreateOrderCompleted As CreateOrderCompletedEventHandler
        
        Public Event GetOrdersCompleted As GetOrdersCompletedEventHandler
        
        ''' <summary>
        ''' Completion event for the reserved-orders query, paired with the
        ''' GetReservedOrdersOperationCompleted callback field declared above.
        ''' </summary>
        Public Event GetReservedOrdersCompleted As GetReservedOrdersCompletedEventHandler
        
    End Class
    
End Namespace
