' Defines the XML-serializable request and response messages for cancelling, committing and
' replacing sales orders, and the event-argument classes that hand results of asynchronous service
' calls to completion handlers. A request carries an order identifier, a cancellation date and an
' array of PaymentItem. A response returns identifier strings, a system date and, for most
' cancellations, an AsynchronousExecutionToken. Each event-argument class keeps the raw Object
' array from the completion path, and its Result property checks the base class's error and cancel
' state before casting element zero. Every message property reads and writes its backing field
' directly, with no validation, so null, empty or out-of-range data reaches the XmlSerializer
' unchanged.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService
    
    ''' <summary>
    ''' AnonymousType:=true means the XmlSerializer emits no named schema type for this class; it
    ''' maps to the inline content of whatever element uses it, in the sales-messages namespace
    ''' given here. The enclosing element's name is set where the class is used, not by this
    ''' attribute.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CreateReservedOrderWithPaymentsResponse
        
        ''' <summary>
        ''' A Nothing string is left out of the XML entirely rather than written as an empty or nil
        ''' element, so a receiver cannot tell it apart from a field it does not know.
        ''' </summary>
        Private orderIdField As String
        
        Private confirmationNumberField As String
        
        ''' <summary>
        ''' With no XmlElement attribute, the element name is the property name, so renaming this
        ''' property changes the wire format.
        ''' </summary>
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pass-through pattern as OrderId; the value is whatever the service put in the
        ''' element, and stays Nothing if the element was absent.
        ''' </summary>
        Public Property ConfirmationNumber() As String
            Get
                Return Me.confirmationNumberField
            End Get
            Set
                Me.confirmationNumberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request for cancelling a whole order: an order identifier, the cancellation date and the
    ''' payments that go with it. It has the same three members as the reserved-order cancel request
    ''' below, but a separate class keeps the two operations mapped to different message elements.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelOrderWithPaymentsRequest
        
        Private orderIdField As String
        
        ''' <summary>
        ''' Date is a value type, so an unset field holds DateTime.MinValue instead of being empty,
        ''' and it is always serialized because the class has no matching Specified member to
        ''' suppress it.
        ''' </summary>
        Private cancelationDateField As Date
        
        ''' <summary>
        ''' Both Nothing and a zero-length array serialize to no PaymentItems elements at all, so
        ''' the receiver sees the same XML in both cases.
        ''' </summary>
        Private paymentItemsField() As PaymentItem
        
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        Public Property CancelationDate() As Date
            Get
                Return Me.cancelationDateField
            End Get
            Set
                Me.cancelationDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElementAttribute on an array flattens it: each PaymentItem is written as its own
        ''' PaymentItems element with no wrapping list element. For example, an array of two items
        ''' produces two consecutive PaymentItems elements, and on deserialization every such
        ''' sibling is gathered back into one array.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PaymentItems")>  _
        Public Property PaymentItems() As PaymentItem()
            Get
                ' Returns the stored array itself, so changing an element through the returned
                ' reference changes the message that will be sent.
                Return Me.paymentItemsField
            End Get
            Set
                Me.paymentItemsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result of a whole-order cancellation: two identifier strings, a system timestamp and an
    ''' optional execution token. The class does not link the identifiers, so callers should read
    ''' each one explicitly rather than assume one is derived from the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelOrderWithPaymentsResponse
        
        Private originalOrderIdField As String
        
        Private cancelationOrderIdField As String
        
        ''' <summary>
        ''' Separate from the CancelationDate the caller sent. If the response has no element for
        ''' it, deserialization leaves DateTime.MinValue here, so compare against that value before
        ''' trusting it.
        ''' </summary>
        Private cancelationSystemDateField As Date
        
        ''' <summary>
        ''' Holds whatever the service returns for asynchronous tracking; when the response has no
        ''' matching element, the field keeps its default.
        ''' </summary>
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        Public Property OriginalOrderId() As String
            Get
                Return Me.originalOrderIdField
            End Get
            Set
                Me.originalOrderIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The identifier under which the cancellation itself is recorded, kept apart from
        ''' OriginalOrderId so callers can track both.
        ''' </summary>
        Public Property CancelationOrderId() As String
            Get
                Return Me.cancelationOrderIdField
            End Get
            Set
                Me.cancelationOrderIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set by the deserializer from the service's reply; client code assigning it has no effect
        ''' on the service.
        ''' </summary>
        Public Property CancelationSystemDate() As Date
            Get
                Return Me.cancelationSystemDateField
            End Get
            Set
                Me.cancelationSystemDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The property and its type share a name; serialization uses the property name as the
        ''' element name.
        ''' </summary>
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Request for cancelling part of one order item: the order, the item, a quantity, optional
    ''' corrected prices and rule identifier, the cancellation date and payments. The same
    ''' corrected-price members appear in the ticket-level request further down, which replaces the
    ''' quantity with a list of ticket identifiers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelOrderItemsWithPaymentsRequest
        
        Private orderIdField As String
        
        Private orderItemIdField As String
        
        ''' <summary>
        ''' ULong is an unsigned 64-bit integer, so it can never be negative; it defaults to 0 and
        ''' is always serialized, meaning an unset quantity goes out as 0. Assigning a negative
        ''' signed value needs a conversion that throws OverflowException at run time when integer
        ''' overflow checks are on, as they are by default in VB.
        ''' </summary>
        Private quantityField As ULong
        
        ''' <summary>
        ''' Paired with the base unit price field below. Both are independent Price references, and
        ''' nothing here checks that they agree with each other or with the rule identifier.
        ''' </summary>
        Private correctedOrderItemUnitPriceField As Price
        
        Private cancelationDateField As Date
        
        ''' <summary>
        ''' A plain string; no lookup or validation happens before it is serialized.
        ''' </summary>
        Private correctedOrderItemRuleIdField As String
        
        ''' <summary>
        ''' Left unset, this price is omitted or sent as the type's default, depending on what kind
        ''' of type Price is; the class itself sets no value.
        ''' </summary>
        Private correctedOrderItemBaseUnitPriceField As Price
        
        Private paymentItemsField() As PaymentItem
        
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        Public Property OrderItemId() As String
            Get
                Return Me.orderItemIdField
            End Get
            Set
                Me.orderItemIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Passes the value straight through; any range check beyond what ULong allows happens on
        ''' the service side, if at all.
        ''' </summary>
        Public Property Quantity() As ULong
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No defensive copy is made, so the Price instance stays shared with the caller after
        ''' assignment.
        ''' </summary>
        Public Property CorrectedOrderItemUnitPrice() As Price
            Get
                Return Me.correctedOrderItemUnitPriceField
            End Get
            Set
                Me.correctedOrderItemUnitPriceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike the response's CancelationSystemDate, this is the date the caller asks for, and
        ''' it goes out even when left at DateTime.MinValue.
        ''' </summary>
        Public Property CancelationDate() As Date
            Get
                Return Me.cancelationDateField
            End Get
            Set
                Me.cancelationDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Travels alongside the corrected prices; setting one without the others is not prevented
        ''' here.
        ''' </summary>
        Public Property CorrectedOrderItemRuleId() As String
            Get
                Return Me.correctedOrderItemRuleIdField
            End Get
            Set
                Me.correctedOrderItemRuleIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same sharing behavior as CorrectedOrderItemUnitPrice: the reference is stored as given.
        ''' </summary>
        Public Property CorrectedOrderItemBaseUnitPrice() As Price
            Get
                Return Me.correctedOrderItemBaseUnitPriceField
            End Get
            Set
                Me.correctedOrderItemBaseUnitPriceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened into repeated PaymentItems elements, the same as in the whole-order cancel
        ''' request.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PaymentItems")>  _
        Public Property PaymentItems() As PaymentItem()
            Get
                Return Me.paymentItemsField
            End Get
            Set
                Me.paymentItemsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds CorrectionOrderId to the whole-order cancel response. That fits a partial cancellation,
    ''' which may leave a corrected order behind alongside the cancellation record. It has the same
    ''' shape as CancelTicketOrderItemsWithPaymentsResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelOrderItemsWithPaymentsResponse
        
        Private originalOrderIdField As String
        
        Private cancelationOrderIdField As String
        
        ''' <summary>
        ''' May stay Nothing when the service returns no correction element; callers should check
        ''' before using it as a key.
        ''' </summary>
        Private correctionOrderIdField As String
        
        Private cancelationSystemDateField As Date
        
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        Public Property OriginalOrderId() As String
            Get
                Return Me.originalOrderIdField
            End Get
            Set
                Me.originalOrderIdField = value
            End Set
        End Property
        
        Public Property CancelationOrderId() As String
            Get
                Return Me.cancelationOrderIdField
            End Get
            Set
                Me.cancelationOrderIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Distinct from CancelationOrderId; a caller mixing them up would look up the wrong order.
        ''' </summary>
        Public Property CorrectionOrderId() As String
            Get
                Return Me.correctionOrderIdField
            End Get
            Set
                Me.correctionOrderIdField = value
            End Set
        End Property
        
        Public Property CancelationSystemDate() As Date
            Get
                Return Me.cancelationSystemDateField
            End Get
            Set
                Me.cancelationSystemDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same optional token as in the other cancel responses; read it only when the service
        ''' supplies it.
        ''' </summary>
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Cancels one whole order item: order, item, date and payments. It has no quantity or
    ''' corrected prices, unlike CancelOrderItemsWithPaymentsRequest.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelOrderItemWithPaymentsRequest
        
        Private orderIdField As String
        
        Private orderItemIdField As String
        
        ''' <summary>
        ''' Always written, even when unset, because Date cannot be Nothing.
        ''' </summary>
        Private cancelationDateField As Date
        
        Private paymentItemsField() As PaymentItem
        
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        Public Property OrderItemId() As String
            Get
                Return Me.orderItemIdField
            End Get
            Set
                Me.orderItemIdField = value
            End Set
        End Property
        
        Public Property CancelationDate() As Date
            Get
                Return Me.cancelationDateField
            End Get
            Set
                Me.cancelationDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Repeated sibling elements with no wrapper, matching the other request classes, so the
        ''' service parses all of them the same way.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PaymentItems")>  _
        Public Property PaymentItems() As PaymentItem()
            Get
                Return Me.paymentItemsField
            End Get
            Set
                Me.paymentItemsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same members as CancelOrderWithPaymentsResponse, kept as its own class so the single-item
    ''' operation maps to its own response element.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelOrderItemWithPaymentsResponse
        
        Private originalOrderIdField As String
        
        Private cancelationOrderIdField As String
        
        Private cancelationSystemDateField As Date
        
        ''' <summary>
        ''' Optional asynchronous token, read the same way as in the sibling responses.
        ''' </summary>
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        Public Property OriginalOrderId() As String
            Get
                Return Me.originalOrderIdField
            End Get
            Set
                Me.originalOrderIdField = value
            End Set
        End Property
        
        Public Property CancelationOrderId() As String
            Get
                Return Me.cancelationOrderIdField
            End Get
            Set
                Me.cancelationOrderIdField = value
            End Set
        End Property
        
        Public Property CancelationSystemDate() As Date
            Get
                Return Me.cancelationSystemDateField
            End Get
            Set
                Me.cancelationSystemDateField = value
            End Set
        End Property
        
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same three members as CancelOrderWithPaymentsRequest. Sending the wrong one of the two
    ''' classes would target a different message element even though the data looks identical.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelReservedOrderWithPaymentsRequest
        
        Private orderIdField As String
        
        Private cancelationDateField As Date
        
        ''' <summary>
        ''' Nothing or empty produces no PaymentItems elements, as in the other requests.
        ''' </summary>
        Private paymentItemsField() As PaymentItem
        
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        Public Property CancelationDate() As Date
            Get
                Return Me.cancelationDateField
            End Get
            Set
                Me.cancelationDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("PaymentItems")>  _
        Public Property PaymentItems() As PaymentItem()
            Get
                Return Me.paymentItemsField
            End Get
            Set
                Me.paymentItemsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Mirrors CreateReservedOrderWithPaymentsResponse, with an added system date, and carries no
    ''' asynchronous token, unlike the other cancel responses.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelReservedOrderWithPaymentsResponse
        
        Private orderIdField As String
        
        ''' <summary>
        ''' Returned again on cancellation, so callers can match it against the value from the
        ''' reservation response.
        ''' </summary>
        Private confirmationNumberField As String
        
        Private cancelationSystemDateField As Date
        
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        Public Property ConfirmationNumber() As String
            Get
                Return Me.confirmationNumberField
            End Get
            Set
                Me.confirmationNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Falls back to DateTime.MinValue if the reply omits it.
        ''' </summary>
        Public Property CancelationSystemDate() As Date
            Get
                Return Me.cancelationSystemDateField
            End Get
            Set
                Me.cancelationSystemDateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Cancels selected tickets within one order item. TicketItemIdList takes the place of the
    ''' quantity used by CancelOrderItemsWithPaymentsRequest, while the corrected-price, rule, date
    ''' and payment members work the same way.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelTicketOrderItemsWithPaymentsRequest
        
        Private orderIdField As String
        
        Private orderItemIdField As String
        
        ''' <summary>
        ''' Nothing omits the whole list from the XML, while an empty array writes an empty
        ''' TicketItemIdList element.
        ''' </summary>
        Private ticketItemIdListField() As String
        
        Private correctedOrderItemUnitPriceField As Price
        
        Private cancelationDateField As Date
        
        Private correctedOrderItemRuleIdField As String
        
        Private correctedOrderItemBaseUnitPriceField As Price
        
        Private paymentItemsField() As PaymentItem
        
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        Public Property OrderItemId() As String
            Get
                Return Me.orderItemIdField
            End Get
            Set
                Me.orderItemIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike PaymentItems, this array keeps a wrapper element named after the property, and
        ''' each string inside is an Id element in the common-data namespace rather than the
        ''' messages namespace. Because IsNullable is false, Nothing entries are skipped: an array
        ''' of "A", Nothing and "B" reaches the service as two Id elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Id", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property TicketItemIdList() As String()
            Get
                ' Returns the live array, so edits through the returned reference change the
                ' request.
                Return Me.ticketItemIdListField
            End Get
            Set
                Me.ticketItemIdListField = value
            End Set
        End Property
        
        Public Property CorrectedOrderItemUnitPrice() As Price
            Get
                Return Me.correctedOrderItemUnitPriceField
            End Get
            Set
                Me.correctedOrderItemUnitPriceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Serialized even if never set, carrying DateTime.MinValue.
        ''' </summary>
        Public Property CancelationDate() As Date
            Get
                Return Me.cancelationDateField
            End Get
            Set
                Me.cancelationDateField = value
            End Set
        End Property
        
        Public Property CorrectedOrderItemRuleId() As String
            Get
                Return Me.correctedOrderItemRuleIdField
            End Get
            Set
                Me.correctedOrderItemRuleIdField = value
            End Set
        End Property
        
        Public Property CorrectedOrderItemBaseUnitPrice() As Price
            Get
                Return Me.correctedOrderItemBaseUnitPriceField
            End Get
            Set
                Me.correctedOrderItemBaseUnitPriceField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Flattened the same way as in the other request classes, so a receiver sees repeated
        ''' PaymentItems siblings after the ticket list.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PaymentItems")>  _
        Public Property PaymentItems() As PaymentItem()
            Get
                Return Me.paymentItemsField
            End Get
            Set
                Me.paymentItemsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same members as CancelOrderItemsWithPaymentsResponse: original, cancellation and correction
    ''' identifiers, a system date and an optional token.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelTicketOrderItemsWithPaymentsResponse
        
        Private originalOrderIdField As String
        
        Private cancelationOrderIdField As String
        
        ''' <summary>
        ''' Check for Nothing before use, because the service may omit it.
        ''' </summary>
        Private correctionOrderIdField As String
        
        Private cancelationSystemDateField As Date
        
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        Public Property OriginalOrderId() As String
            Get
                Return Me.originalOrderIdField
            End Get
            Set
                Me.originalOrderIdField = value
            End Set
        End Property
        
        Public Property CancelationOrderId() As String
            Get
                Return Me.cancelationOrderIdField
            End Get
            Set
                Me.cancelationOrderIdField = value
            End Set
        End Property
        
        Public Property CorrectionOrderId() As String
            Get
                Return Me.correctionOrderIdField
            End Get
            Set
                Me.correctionOrderIdField = value
            End Set
        End Property
        
        Public Property CancelationSystemDate() As Date
            Get
                Return Me.cancelationSystemDateField
            End Get
            Set
                Me.cancelationSystemDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Holds the service's asynchronous token, if the reply contains one.
        ''' </summary>
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Reply to committing a pending order. It holds only a confirmation number and an optional
    ''' asynchronous token, not the order identifier the other responses return.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CommitPendingOrderResponse
        
        Private confirmationNumberField As String
        
        ''' <summary>
        ''' Stays at its default when the commit reply carries no token.
        ''' </summary>
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        Public Property ConfirmationNumber() As String
            Get
                Return Me.confirmationNumberField
            End Get
            Set
                Me.confirmationNumberField = value
            End Set
        End Property
        
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Swaps the order behind a pending order identifier for a full replacement Order object. The
    ''' two members are set independently, and nothing here checks that the replacement relates to
    ''' the pending identifier.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class ReplacePendingOrderRequest
        
        Private pendingOrderIdField As String
        
        ''' <summary>
        ''' The replacement Order is stored by reference, so later changes to the caller's object
        ''' before sending are picked up by serialization.
        ''' </summary>
        Private replacementOrderField As Order
        
        Public Property PendingOrderId() As String
            Get
                Return Me.pendingOrderIdField
            End Get
            Set
                Me.pendingOrderIdField = value
            End Set
        End Property
        
        Public Property ReplacementOrder() As Order
            Get
                Return Me.replacementOrderField
            End Get
            Set
                Me.replacementOrderField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Unlike the message classes, this has no Serializable or XmlType attribute; it lives only in
    ''' process and carries a finished asynchronous call's outcome to a completion handler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateContactOfOrderItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the raw results array from the completion path; only element zero is ever read.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Friend limits construction to this assembly. The exception, cancelled and userState
        ''' values go to AsyncCompletedEventArgs, whose Error and Cancelled state decides whether
        ''' Result throws.
        ''' </summary>
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateContactOfOrderItemResponse
            Get
                ' RaiseExceptionIfNecessary throws a TargetInvocationException wrapping Error when
                ' the call failed, and an InvalidOperationException when it was cancelled, so
                ' handlers should test Error and Cancelled before reading Result.
                Me.RaiseExceptionIfNecessary
                ' If results is Nothing this throws NullReferenceException, if it is empty
                ' IndexOutOfRangeException, and if element zero has another type
                ' InvalidCastException.
                Return CType(Me.results(0),UpdateContactOfOrderItemResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class AddContactToShiftTransactionCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same single-slot convention: the response object sits at index zero.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As AddContactToShiftTransactionResponse
            Get
                ' The check runs on every read, so reading Result twice after a failure throws
                ' twice; nothing is cached.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),AddContactToShiftTransactionResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class UpdateContactOfTicketItemCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Kept as passed, with no copy, so the array belongs to whoever built the event arguments.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As UpdateContactOfTicketItemResponse
            Get
                ' Throws before the cast when the underlying call failed or was cancelled.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),UpdateContactOfTicketItemResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CheckDataCarrierReturnCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element zero is expected to hold a CheckDataCarrierReturnResponse.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CheckDataCarrierReturnResponse
            Get
                ' Guards the cast below; a cancelled call never reaches it.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CheckDataCarrierReturnResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReturnDataCarriersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Only the first slot matters; any extra elements are ignored.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ReturnDataCarriersResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The cast runs on every read, so a handler wanting the response more than once
                ' can keep it in a local.
                Return CType(Me.results(0),ReturnDataCarriersResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class ReturnCheckedDataCarriersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Filled by the constructor and never changed afterwards.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As ReturnCheckedDataCarriersResponse
            Get
                ' Wraps the original failure rather than rethrowing it, so handlers must inspect
                ' InnerException for the service's error.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),ReturnCheckedDataCarriersResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class CreateOrderCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same layout as the other completion classes: the CreateOrderResponse is at index zero.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As CreateOrderResponse
            Get
                ' Reading Result is the only way to get the response, and it fails whenever Error
                ' is set or Cancelled is true.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),CreateOrderResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetOrdersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The array from the completion callback, kept unchanged.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetOrdersResponse
            Get
                ' Throws InvalidOperationException on a cancelled call instead of returning a
                ' partial result.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetOrdersResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetReservedOrdersCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Expected to hold a GetReservedOrdersResponse at index zero.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetReservedOrdersResponse
            Get
                ' Checked on each access; there is no cached success flag.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetReservedOrdersResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetOrdersCompressedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Element zero carries the compressed-orders response as delivered, with no decompression
        ''' here.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetOrdersCompressedResponse
            Get
                Me.RaiseExceptionIfNecessary
                ' The object is returned as is; any unpacking is left to whoever reads the
                ' response.
                Return CType(Me.results(0),GetOrdersCompressedResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetOrdersPagedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds one page's response object at index zero.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetOrdersPagedResponse
            Get
                ' Paging state lives in the response type, not in this class; a failed page throws
                ' here before any cast.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetOrdersPagedResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetReservedOrdersPagedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Same single-result array convention as the non-paged reserved-orders class.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetReservedOrdersPagedResponse
            Get
                ' Throws first when the call ended with an error or cancellation, so handlers
                ' should check Error and Cancelled before reading.
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),GetReservedOrdersPagedResponse)
            End Get
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.7.2556.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GetOrdersCompressedPagedCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' The compressed, paged response sits at index zero.
        ''' </summary>
        Private results() As Object
        
        Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As GetOrdersCompressedPagedResponse
            Get
                ' Raises the stored error or cancellation before the cast, so handlers should
                ' check Error and Cancelled first.
                Me.RaiseExceptionIfNecessary
                ' Throws InvalidCastException if element zero holds any other type.
                Return CType(Me.results(0),GetOrdersCompressedPagedResponse)
            End Get
        End Property
    End Class
    
End Namespace
