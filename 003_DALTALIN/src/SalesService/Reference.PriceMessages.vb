' Defines the request and response message bodies for a sales service's pricing, order, refund,
' reservation, identification and version operations, as plain data holders that XmlSerializer
' turns into and out of XML. Each class pairs private backing fields with public properties that
' read and write those fields directly, with no validation, defaults or cross-field rules, so
' whatever a caller assigns is what gets sent. Optional numeric and enum values come with an
' XmlIgnore'd Specified flag that decides whether the element appears at all, while strings and
' arrays are left out when Nothing. Nested types such as Order, OrderItem, Identification and
' Price are only referenced here, and their shape comes from their own declarations. The
' attributes mark each class as an anonymous schema type in the sales-messages XML namespace and
' make the debugger step over the accessors.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class RemoveTicketItemIdentificationRequest
        
        ''' <summary>
        ''' Ticket item whose identification is to be removed; when this is Nothing, XmlSerializer
        ''' writes no TicketItemId element, so the request carries no item reference at all.
        ''' </summary>
        Private ticketItemIdField As String
        
        ''' <summary>
        ''' Identification to detach from the ticket item; like every field here it is stored
        ''' exactly as assigned, with no check that it belongs to the ticket item above.
        ''' </summary>
        Private identificationField As Identification
        
        '''<remarks/>
        Public Property TicketItemId() As String
            Get
                Return Me.ticketItemIdField
            End Get
            Set
                ' No check is made that the id is non-empty; an empty string is still written as
                ' an empty element, unlike Nothing which omits it.
                Me.ticketItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Identification() As Identification
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CalculateOrderItemPriceRequest
        
        ''' <summary>
        ''' Single order item to price, as opposed to the whole Order in CalculateOrderPriceRequest;
        ''' Nothing means no OrderItem element is written.
        ''' </summary>
        Private orderItemField As OrderItem
        
        ''' <summary>
        ''' CurrencyCode has no matching Specified flag, so it is always serialized; if never
        ''' assigned it goes out as the enum's default value rather than being left out.
        ''' </summary>
        Private currencyCodeField As CurrencyCodeEnum
        
        ''' <summary>
        ''' OrderDate is a value type without a Specified flag, so it is always written; an
        ''' unassigned date serializes as Date.MinValue instead of being omitted.
        ''' </summary>
        Private orderDateField As Date
        
        ''' <summary>
        ''' A Nothing promotion code produces no element, whereas an empty string still produces an
        ''' empty PromotionCode element, so the two are not interchangeable on the wire.
        ''' </summary>
        Private promotionCodeField As String
        
        ''' <summary>
        ''' ULong maps to xs:unsignedLong, so the count cannot be negative; the value reaches the
        ''' XML only when OrderTicketCountSpecified is also True.
        ''' </summary>
        Private orderTicketCountField As ULong
        
        ''' <summary>
        ''' Read by XmlSerializer through the "&lt;name&gt;Specified" naming convention: when False,
        ''' OrderTicketCount is skipped on write, and on read it becomes True only if the element
        ''' was present. Example: OrderTicketCount = 3 with this flag left False sends no count at
        ''' all.
        ''' </summary>
        Private orderTicketCountFieldSpecified As Boolean
        
        ''' <summary>
        ''' Same pairing as the ticket count: OrderMerchandizeCountSpecified must be True or this
        ''' value is dropped from the message.
        ''' </summary>
        Private orderMerchandizeCountField As ULong
        
        ''' <summary>
        ''' Must stay in step with OrderMerchandizeCount; a True flag with an unassigned count sends
        ''' an explicit 0.
        ''' </summary>
        Private orderMerchandizeCountFieldSpecified As Boolean
        
        ''' <summary>
        ''' Package count, emitted only together with OrderPackageCountSpecified, like the other two
        ''' counts.
        ''' </summary>
        Private orderPackageCountField As ULong
        
        Private orderPackageCountFieldSpecified As Boolean
        
        ''' <summary>
        ''' Optional country code; unlike CurrencyCode it has a Specified flag, so leaving that flag
        ''' False omits the element even though the field still holds the enum's default value.
        ''' </summary>
        Private countryCodeField As CountryCodeEnum
        
        ''' <summary>
        ''' Default False, so a freshly built request never sends a country until this is set.
        ''' </summary>
        Private countryCodeFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property OrderItem() As OrderItem
            Get
                Return Me.orderItemField
            End Get
            Set
                Me.orderItemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrencyCode() As CurrencyCodeEnum
            Get
                Return Me.currencyCodeField
            End Get
            Set
                Me.currencyCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderDate() As Date
            Get
                Return Me.orderDateField
            End Get
            Set
                Me.orderDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PromotionCode() As String
            Get
                Return Me.promotionCodeField
            End Get
            Set
                Me.promotionCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderTicketCount() As ULong
            Get
                Return Me.orderTicketCountField
            End Get
            Set
                ' Assigning the count does not touch OrderTicketCountSpecified; the two must be
                ' set separately for the value to be sent.
                Me.orderTicketCountField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OrderTicketCountSpecified() As Boolean
            Get
                Return Me.orderTicketCountFieldSpecified
            End Get
            Set
                ' Setting the flag does not change the count; resetting OrderTicketCount to 0
                ' while leaving this True still sends an explicit zero element.
                Me.orderTicketCountFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderMerchandizeCount() As ULong
            Get
                Return Me.orderMerchandizeCountField
            End Get
            Set
                ' Independent of OrderMerchandizeCountSpecified, so assigning here alone has no
                ' effect on the XML.
                Me.orderMerchandizeCountField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OrderMerchandizeCountSpecified() As Boolean
            Get
                Return Me.orderMerchandizeCountFieldSpecified
            End Get
            Set
                Me.orderMerchandizeCountFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderPackageCount() As ULong
            Get
                Return Me.orderPackageCountField
            End Get
            Set
                ' Independent of OrderPackageCountSpecified, so assigning here alone has no effect
                ' on the XML.
                Me.orderPackageCountField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OrderPackageCountSpecified() As Boolean
            Get
                Return Me.orderPackageCountFieldSpecified
            End Get
            Set
                Me.orderPackageCountFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CountryCode() As CountryCodeEnum
            Get
                Return Me.countryCodeField
            End Get
            Set
                ' Takes effect in the XML only when CountryCodeSpecified is also True.
                Me.countryCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountryCodeSpecified() As Boolean
            Get
                Return Me.countryCodeFieldSpecified
            End Get
            Set
                Me.countryCodeFieldSpecified = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CalculateOrderPriceRequest
        
        ''' <summary>
        ''' Whole order to be priced; this request carries no currency, date or counts of its own,
        ''' only the Order, an optional promotion code and an optional country.
        ''' </summary>
        Private orderField As Order
        
        ''' <summary>
        ''' Same rule as elsewhere: Nothing omits the element, an empty string sends an empty one.
        ''' </summary>
        Private promotionCodeField As String
        
        ''' <summary>
        ''' Country code, sent only when CountryCodeSpecified is True.
        ''' </summary>
        Private countryCodeField As CountryCodeEnum
        
        Private countryCodeFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property Order() As Order
            Get
                Return Me.orderField
            End Get
            Set
                Me.orderField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PromotionCode() As String
            Get
                Return Me.promotionCodeField
            End Get
            Set
                Me.promotionCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CountryCode() As CountryCodeEnum
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountryCodeSpecified() As Boolean
            Get
                Return Me.countryCodeFieldSpecified
            End Get
            Set
                ' Must be set True after assigning CountryCode, otherwise the assigned country is
                ' discarded on serialization.
                Me.countryCodeFieldSpecified = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CreateSinglePermissionTicketRequest
        
        ''' <summary>
        ''' Product for the permission ticket; all string ids in this class pass through unchanged
        ''' and unchecked.
        ''' </summary>
        Private productIdField As String
        
        ''' <summary>
        ''' Serialized as one Identifications wrapper element with a child per entry, in the common
        ''' catalog data namespace rather than the sales messages one; IsNullable False means
        ''' entries get no xsi:nil marker. A Nothing array omits the wrapper, while an empty array
        ''' writes an empty wrapper.
        ''' </summary>
        Private identificationsField() As Identification
        
        ''' <summary>
        ''' Always serialized because Date has no Specified partner here; unassigned it goes out as
        ''' Date.MinValue.
        ''' </summary>
        Private orderDateField As Date
        
        ''' <summary>
        ''' Permission, consumer category and price category ids are each independent optional
        ''' strings, omitted when Nothing; nothing here checks that they fit together.
        ''' </summary>
        Private permissionIdField As String
        
        Private consumerCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        '''<remarks/>
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Identifications() As Identification()
            Get
                ' Returns the stored array itself, so a caller that changes an entry in the
                ' returned array changes what this request will serialize.
                Return Me.identificationsField
            End Get
            Set
                ' Stores the caller's array as is, so later changes to that array by the caller
                ' also show up in the request.
                Me.identificationsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderDate() As Date
            Get
                Return Me.orderDateField
            End Get
            Set
                Me.orderDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PermissionId() As String
            Get
                Return Me.permissionIdField
            End Get
            Set
                Me.permissionIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ConsumerCategoryId() As String
            Get
                Return Me.consumerCategoryIdField
            End Get
            Set
                Me.consumerCategoryIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PriceCategoryId() As String
            Get
                Return Me.priceCategoryIdField
            End Get
            Set
                Me.priceCategoryIdField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CalculateConsumptionPriceRequest
        
        ''' <summary>
        ''' Contractor whose consumption is priced; omitted from the XML when Nothing.
        ''' </summary>
        Private contractorIdField As String
        
        ''' <summary>
        ''' Identification used together with ContractorId for the price lookup; omitted when
        ''' Nothing.
        ''' </summary>
        Private identificationField As Identification
        
        ''' <summary>
        ''' PaymentDate has no Specified flag and is always written, defaulting to Date.MinValue if
        ''' never assigned.
        ''' </summary>
        Private paymentDateField As Date
        
        ''' <summary>
        ''' Optional country, sent only alongside a True CountryCodeSpecified.
        ''' </summary>
        Private countryCodeField As CountryCodeEnum
        
        Private countryCodeFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set
                Me.contractorIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Identification() As Identification
            Get
                Return Me.identificationField
            End Get
            Set
                Me.identificationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PaymentDate() As Date
            Get
                Return Me.paymentDateField
            End Get
            Set
                Me.paymentDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CountryCode() As CountryCodeEnum
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountryCodeSpecified() As Boolean
            Get
                Return Me.countryCodeFieldSpecified
            End Get
            Set
                Me.countryCodeFieldSpecified = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CalculateConsumptionPriceResponse
        
        ''' <summary>
        ''' Filled by XmlSerializer from a wrapper element whose OrderItem children are in the sales
        ''' data namespace; if the wrapper is absent the property stays Nothing, so callers
        ''' iterating it need a Nothing check.
        ''' </summary>
        Private orderItemListField() As OrderItem
        
        ''' <summary>
        ''' Long without a Specified flag: an absent element leaves it at 0, indistinguishable from
        ''' an explicit zero count.
        ''' </summary>
        Private previousPaymentsCountField As Long
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata", IsNullable:=false)>  _
        Public Property OrderItemList() As OrderItem()
            Get
                ' Returns the deserialized array itself rather than a copy.
                Return Me.orderItemListField
            End Get
            Set
                Me.orderItemListField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PreviousPaymentsCount() As Long
            Get
                Return Me.previousPaymentsCountField
            End Get
            Set
                Me.previousPaymentsCountField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CreateConsumptionItemRequest
        
        ''' <summary>
        ''' Ticket order item for which a consumption item is created; omitted when Nothing.
        ''' </summary>
        Private ticketOrderItemField As TicketOrderItem
        
        ''' <summary>
        ''' Always serialized, with Date.MinValue as the value when the caller never sets it.
        ''' </summary>
        Private orderDateField As Date
        
        '''<remarks/>
        Public Property TicketOrderItem() As TicketOrderItem
            Get
                Return Me.ticketOrderItemField
            End Get
            Set
                Me.ticketOrderItemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderDate() As Date
            Get
                Return Me.orderDateField
            End Get
            Set
                Me.orderDateField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CalculateRefundAmountRequest
        
        ''' <summary>
        ''' Ticket item for which a refund amount is calculated; compare RefundTicketItemRequest,
        ''' which carries the amounts themselves.
        ''' </summary>
        Private ticketItemIdField As String
        
        ''' <summary>
        ''' Optional country, governed by CountryCodeSpecified like the other requests.
        ''' </summary>
        Private countryCodeField As CountryCodeEnum
        
        Private countryCodeFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property TicketItemId() As String
            Get
                Return Me.ticketItemIdField
            End Get
            Set
                Me.ticketItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CountryCode() As CountryCodeEnum
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountryCodeSpecified() As Boolean
            Get
                Return Me.countryCodeFieldSpecified
            End Get
            Set
                ' Default False, so CountryCode is omitted unless this is explicitly set.
                Me.countryCodeFieldSpecified = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class RefundTicketItemRequest
        
        ''' <summary>
        ''' Ticket item being refunded; omitted when Nothing.
        ''' </summary>
        Private ticketItemIdField As String
        
        ''' <summary>
        ''' Three separate Price references (unit, base unit and calculated) are carried
        ''' independently; nothing here checks that they agree, so the caller decides how they
        ''' relate.
        ''' </summary>
        Private refundUnitPriceField As Price
        
        ''' <summary>
        ''' Refund rule applied to this refund, carried as an opaque string.
        ''' </summary>
        Private refundRuleIdField As String
        
        Private refundBaseUnitPriceField As Price
        
        Private calculatedRefundPriceField As Price
        
        ''' <summary>
        ''' Extra Value object sent with the refund; its shape comes from the Value type.
        ''' </summary>
        Private valueField As Value
        
        '''<remarks/>
        Public Property TicketItemId() As String
            Get
                Return Me.ticketItemIdField
            End Get
            Set
                Me.ticketItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RefundUnitPrice() As Price
            Get
                Return Me.refundUnitPriceField
            End Get
            Set
                Me.refundUnitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RefundRuleId() As String
            Get
                Return Me.refundRuleIdField
            End Get
            Set
                Me.refundRuleIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RefundBaseUnitPrice() As Price
            Get
                Return Me.refundBaseUnitPriceField
            End Get
            Set
                Me.refundBaseUnitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CalculatedRefundPrice() As Price
            Get
                Return Me.calculatedRefundPriceField
            End Get
            Set
                Me.calculatedRefundPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Value() As Value
            Get
                ' Reads the backing field, not the property, so there is no recursion through
                ' Value.
                Return Me.valueField
            End Get
            Set
                ' Inside the setter, lowercase value names the setter's implicit parameter, which
                ' shadows the property Value, so this stores the incoming argument instead of
                ' reading the property.
                Me.valueField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class RefundTicketItemResponse
        
        ''' <summary>
        ''' Order id returned for the refund; Nothing if the response had no OrderId element.
        ''' </summary>
        Private orderIdField As String
        
        ''' <summary>
        ''' Token returned alongside OrderId; its contents are defined by the
        ''' AsynchronousExecutionToken type.
        ''' </summary>
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        '''<remarks/>
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class ReserveItemRequest
        
        ''' <summary>
        ''' Product to reserve; omitted when Nothing.
        ''' </summary>
        Private productIdField As String
        
        ''' <summary>
        ''' Start and end are both always serialized and never compared here; a StartDate later than
        ''' EndDate is sent unchanged.
        ''' </summary>
        Private startDateField As Date
        
        ''' <summary>
        ''' Like StartDate, Date.MinValue is sent if never assigned, since there is no Specified
        ''' flag to omit it.
        ''' </summary>
        Private endDateField As Date
        
        '''<remarks/>
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property StartDate() As Date
            Get
                Return Me.startDateField
            End Get
            Set
                Me.startDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property EndDate() As Date
            Get
                Return Me.endDateField
            End Get
            Set
                Me.endDateField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class GetVersionResponse
        
        ''' <summary>
        ''' Every field except SystemDate is a string, so version data arrives as text exactly as
        ''' sent, with no parsing.
        ''' </summary>
        Private systemNameField As String
        
        Private serviceNameField As String
        
        ''' <summary>
        ''' Version parts are strings, so comparing them as text puts "10" before "9"; convert each
        ''' part to a number before comparing versions.
        ''' </summary>
        Private majorVersionField As String
        
        Private minorVersionField As String
        
        Private microVersionField As String
        
        ''' <summary>
        ''' SystemDate stays Date.MinValue if the response had no such element, which cannot be told
        ''' apart from a real minimum date.
        ''' </summary>
        Private systemDateField As Date
        
        ''' <summary>
        ''' SystemVersion and SystemBuildNumber are free-form strings beside the split
        ''' Major/Minor/Micro parts; nothing here ties them together.
        ''' </summary>
        Private systemVersionField As String
        
        Private systemBuildNumberField As String
        
        '''<remarks/>
        Public Property SystemName() As String
            Get
                Return Me.systemNameField
            End Get
            Set
                Me.systemNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ServiceName() As String
            Get
                Return Me.serviceNameField
            End Get
            Set
                Me.serviceNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MajorVersion() As String
            Get
                Return Me.majorVersionField
            End Get
            Set
                Me.majorVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MinorVersion() As String
            Get
                Return Me.minorVersionField
            End Get
            Set
                Me.minorVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property MicroVersion() As String
            Get
                Return Me.microVersionField
            End Get
            Set
                Me.microVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SystemDate() As Date
            Get
                Return Me.systemDateField
            End Get
            Set
                Me.systemDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SystemVersion() As String
            Get
                Return Me.systemVersionField
            End Get
            Set
                Me.systemVersionField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SystemBuildNumber() As String
            Get
                Return Me.systemBuildNumberField
            End Get
            Set
                Me.systemBuildNumberField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class IdentificationPinFeasibilityCheckRequest
        
        ''' <summary>
        ''' Serial number of the identification to check, passed as text.
        ''' </summary>
        Private identificationSerialNumberField As String
        
        ''' <summary>
        ''' Held as a string so leading zeros survive; "0042" stays four characters, where a numeric
        ''' type would turn it into 42.
        ''' </summary>
        Private pinField As String
        
        '''<remarks/>
        Public Property IdentificationSerialNumber() As String
            Get
                Return Me.identificationSerialNumberField
            End Get
            Set
                Me.identificationSerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Pin() As String
            Get
                Return Me.pinField
            End Get
            Set
                Me.pinField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class IdentificationPinFeasibilityCheckResponse
        
        ''' <summary>
        ''' Two independent results; a missing element deserializes as False, so an absent answer
        ''' and an invalid one look the same.
        ''' </summary>
        Private identificationValidField As Boolean
        
        ''' <summary>
        ''' Can be True while IdentificationValid is False or the reverse; callers need to check
        ''' both.
        ''' </summary>
        Private pinValidField As Boolean
        
        '''<remarks/>
        Public Property IdentificationValid() As Boolean
            Get
                Return Me.identificationValidField
            End Get
            Set
                Me.identificationValidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PinValid() As Boolean
            Get
                Return Me.pinValidField
            End Get
            Set
                Me.pinValidField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class ProductIdentificationFeasibilityCheckRequest
        
        ''' <summary>
        ''' Serial number whose fit with ProductId is checked.
        ''' </summary>
        Private identificationSerialNumberField As String
        
        ''' <summary>
        ''' Product checked against the identification above.
        ''' </summary>
        Private productIdField As String
        
        '''<remarks/>
        Public Property IdentificationSerialNumber() As String
            Get
                Return Me.identificationSerialNumberField
            End Get
            Set
                Me.identificationSerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class ProductIdentificationFeasibilityCheckResponse
        
        ''' <summary>
        ''' As with the PIN check, an absent element reads as False.
        ''' </summary>
        Private identificationValidField As Boolean
        
        ''' <summary>
        ''' Judged separately from IdentificationValid; both must be True for the pair to pass.
        ''' </summary>
        Private productValidField As Boolean
        
        '''<remarks/>
        Public Property IdentificationValid() As Boolean
            Get
                Return Me.identificationValidField
            End Get
            Set
                Me.identificationValidField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductValid() As Boolean
            Get
                Return Me.productValidField
            End Get
            Set
                Me.productValidField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class GetIdentificationSerialNumberResponse
        
        ''' <summary>
        ''' Serial number, chip id and number below come back as separate strings, with no link
        ''' between them enforced here.
        ''' </summary>
        Private identificationSerialNumberField As String
        
        ''' <summary>
        ''' Chip id kept as text, so its exact characters, including leading zeros, survive.
        ''' </summary>
        Private chipIdField As String
        
        ''' <summary>
        ''' Stored as String but typed xs:integer in the XML; xs:integer has no upper bound, so a
        ''' long digit string passes through without the overflow a Long would hit.
        ''' </summary>
        Private luhnNumberField As String
        
        ''' <summary>
        ''' False both when sent as False and when the element is absent.
        ''' </summary>
        Private identificationValidField As Boolean
        
        '''<remarks/>
        Public Property IdentificationSerialNumber() As String
            Get
                Return Me.identificationSerialNumberField
            End Get
            Set
                Me.identificationSerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChipId() As String
            Get
                Return Me.chipIdField
            End Get
            Set
                Me.chipIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property LuhnNumber() As String
            Get
                Return Me.luhnNumberField
            End Get
            Set
                Me.luhnNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IdentificationValid() As Boolean
            Get
                Return Me.identificationValidField
            End Get
            Set
                Me.identificationValidField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CreateOrderWithPaymentsRequest
        
        ''' <summary>
        ''' Order to create; omitted when Nothing.
        ''' </summary>
        Private orderField As Order
        
        ''' <summary>
        ''' XmlElement("PaymentItems") flattens the array: each entry becomes its own PaymentItems
        ''' element directly under the request, with no wrapper. Example: three payments give three
        ''' sibling PaymentItems elements; Nothing or an empty array gives none.
        ''' </summary>
        Private paymentItemsField() As PaymentItem
        
        '''<remarks/>
        Public Property Order() As Order
            Get
                Return Me.orderField
            End Get
            Set
                Me.orderField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PaymentItems")>  _
        Public Property PaymentItems() As PaymentItem()
            Get
                ' Returns the stored array itself, so changes to its entries affect the serialized
                ' request.
                Return Me.paymentItemsField
            End Get
            Set
                Me.paymentItemsField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CreateOrderWithPaymentsResponse
        
        ''' <summary>
        ''' Order id assigned to the created order; Nothing if absent in the response.
        ''' </summary>
        Private orderIdField As String
        
        ''' <summary>
        ''' Confirmation number returned as text, separate from OrderId.
        ''' </summary>
        Private confirmationNumberField As String
        
        ''' <summary>
        ''' Token returned with the order; its contents are defined by the
        ''' AsynchronousExecutionToken type.
        ''' </summary>
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        ''' <summary>
        ''' Flat repeated OrderElements elements like PaymentItems, but IsNullable True means a
        ''' Nothing entry is written as an element marked xsi:nil instead of being skipped. Example:
        ''' {a, Nothing} gives two elements, the second nil, and reading them back yields a Nothing
        ''' entry, so callers must allow for it.
        ''' </summary>
        Private orderElementsField() As OrderElement
        
        '''<remarks/>
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ConfirmationNumber() As String
            Get
                Return Me.confirmationNumberField
            End Get
            Set
                Me.confirmationNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property AsynchronousExecutionToken() As AsynchronousExecutionToken
            Get
                Return Me.asynchronousExecutionTokenField
            End Get
            Set
                Me.asynchronousExecutionTokenField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("OrderElements", IsNullable:=true)>  _
        Public Property OrderElements() As OrderElement()
            Get
                ' Returns the deserialized array itself, which may contain Nothing entries as
                ' described above.
                Return Me.orderElementsField
            End Get
            Set
                Me.orderElementsField = value
            End Set
        End Property
        
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CreateReservedOrderWithPaymentsRequest
        
        ''' <summary>
        ''' Same shape as CreateOrderWithPaymentsRequest, an Order plus flat PaymentItems, but a
        ''' distinct type, so XmlSerializer treats it as a separate message and changes to one are
        ''' not mirrored in the other.
        ''' </summary>
        Private orderField As Order
        
        ''' <summary>
        ''' Flattened like the other PaymentItems: one element per entry, no wrapper, none at all
        ''' when Nothing or empty.
        ''' </summary>
        Private paymentItemsField() As PaymentItem
        
        '''<remarks/>
        Public Property Order() As Order
            Get
                Return Me.orderField
            End Get
            Set
                Me.orderField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("PaymentItems")>  _
        Public Property PaymentItems() As PaymentItem()
            Get
                ' Returns the stored array itself rather than a copy.
                Return Me.paymentItemsField
            End Get
            Set
                Me.paymentItemsField = value
            End Set
        End Property
        
    End Class
    
End Namespace
