' Defines the request and response message bodies that the sales service client exchanges as XML.
' Each class is a plain holder of fields behind get/set properties with no logic of its own, and
' XmlSerializer maps each one to and from an anonymous element type in the sales-messages
' namespace. Requests such as ticket-item searches, attribute updates and order cancellations are
' filled in by the caller and written out. Responses such as order lists, order creation and
' cancellation results are built by the serializer from the reply and then read back. List
' responses pair an array of records with a paging object, and element order on the wire follows
' property declaration order, so that order must stay in step with the schema.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace SalesService
    
    ''' <summary>
    ''' The attributes here, repeated on each class below, do four things: they mark the class for
    ''' XmlSerializer as an anonymous type in the sales-messages namespace, allow runtime
    ''' serialization of its fields, make the debugger step over its members, and keep it in code
    ''' view rather than a designer. Because AnonymousType is set, the class has no named schema
    ''' type of its own and appears only as the content of the element that uses it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CreateOrderResponse
        
        ''' <summary>
        ''' Holds Nothing until set. A Nothing string is left out of the XML entirely rather than
        ''' written as an empty element, so a reader sees an absent OrderId and a Nothing one as the
        ''' same case.
        ''' </summary>
        Private orderIdField As String
        
        Private confirmationNumberField As String
        
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        ''' <summary>
        ''' Unlike the list responses below, this array has no wrapper element: each entry becomes
        ''' its own OrderElements element directly inside the response. Because IsNullable is true,
        ''' a Nothing entry is written as an element marked xsi:nil instead of being dropped, so the
        ''' entry count survives a round trip. Example: an array of three entries whose middle one
        ''' is Nothing yields three OrderElements elements, the second one nil.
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
                ' The getter hands back the stored array itself, not a copy, so any change a
                ' caller makes to its entries is seen by every later reader of this response.
                Return Me.orderElementsField
            End Get
            Set
                ' The setter stores the given array as is, with no check or copy, so Nothing is
                ' accepted and simply means no OrderElements elements.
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
    Public Class GetOrdersResponse
        
        ''' <summary>
        ''' Serialized inside a wrapper element named OrderList whose item elements are in the
        ''' sales-data namespace. IsNullable False means Nothing entries are not written as nil
        ''' elements. A Nothing array omits the wrapper while an empty array writes an empty one, so
        ''' an empty page and an absent list stay distinguishable after reading.
        ''' </summary>
        Private orderListField() As Order
        
        ''' <summary>
        ''' Paging details travel in their own element after OrderList, because declaration order
        ''' sets element order; swapping the two properties would change the XML the serializer
        ''' writes and expects.
        ''' </summary>
        Private pagingResultField As PagingResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata", IsNullable:=false)>  _
        Public Property OrderList() As Order()
            Get
                Return Me.orderListField
            End Get
            Set
                ' No copy or bounds check is made, so a caller that keeps a reference to the array
                ' it assigned and later changes its entries changes what this object holds.
                Me.orderListField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PagingResult() As PagingResult
            Get
                Return Me.pagingResultField
            End Get
            Set
                Me.pagingResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class GetReservedOrdersResponse
        
        ''' <summary>
        ''' Same element layout as GetOrdersResponse, but no common base type links the two, so code
        ''' handling both must take each type separately or copy the two properties across.
        ''' </summary>
        Private orderListField() As Order
        
        Private pagingResultField As PagingResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata", IsNullable:=false)>  _
        Public Property OrderList() As Order()
            Get
                Return Me.orderListField
            End Get
            Set
                Me.orderListField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PagingResult() As PagingResult
            Get
                Return Me.pagingResultField
            End Get
            Set
                Me.pagingResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class GetOrdersCompressedResponse
        
        ''' <summary>
        ''' Holds OrderInfo records rather than Order records, and the wrapper element is named
        ''' OrderInfoList, so a reader of this response must look for that name, not OrderList.
        ''' </summary>
        Private orderInfoListField() As OrderInfo
        
        ''' <summary>
        ''' Same paging element as the other unpaged list responses; only the three responses with
        ''' Paged in their names carry a PagedResult instead.
        ''' </summary>
        Private pagingResultField As PagingResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata", IsNullable:=false)>  _
        Public Property OrderInfoList() As OrderInfo()
            Get
                Return Me.orderInfoListField
            End Get
            Set
                Me.orderInfoListField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PagingResult() As PagingResult
            Get
                Return Me.pagingResultField
            End Get
            Set
                Me.pagingResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class GetOrdersPagedResponse
        
        Private orderListField() As Order
        
        ''' <summary>
        ''' PagedResult, not PagingResult: the element name follows the property name, so this
        ''' response is read from a PagedResult element, and code shared with the unpaged responses
        ''' has to read the two paging types separately.
        ''' </summary>
        Private pagedResultField As PagedResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata", IsNullable:=false)>  _
        Public Property OrderList() As Order()
            Get
                Return Me.orderListField
            End Get
            Set
                Me.orderListField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PagedResult() As PagedResult
            Get
                Return Me.pagedResultField
            End Get
            Set
                Me.pagedResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class GetReservedOrdersPagedResponse
        
        ''' <summary>
        ''' Reserved-order counterpart of GetOrdersPagedResponse, with the same two elements in the
        ''' same order.
        ''' </summary>
        Private orderListField() As Order
        
        Private pagedResultField As PagedResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata", IsNullable:=false)>  _
        Public Property OrderList() As Order()
            Get
                Return Me.orderListField
            End Get
            Set
                Me.orderListField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PagedResult() As PagedResult
            Get
                Return Me.pagedResultField
            End Get
            Set
                Me.pagedResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class GetOrdersCompressedPagedResponse
        
        ''' <summary>
        ''' OrderInfo records again use the OrderInfoList wrapper, here paired with PagedResult
        ''' rather than PagingResult.
        ''' </summary>
        Private orderInfoListField() As OrderInfo
        
        Private pagedResultField As PagedResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata", IsNullable:=false)>  _
        Public Property OrderInfoList() As OrderInfo()
            Get
                Return Me.orderInfoListField
            End Get
            Set
                Me.orderInfoListField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PagedResult() As PagedResult
            Get
                Return Me.pagedResultField
            End Get
            Set
                Me.pagedResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class GetTicketItemsByStatusChangeRequest
        
        ''' <summary>
        ''' Date is a value type with no Specified flag here, so StartDate is always written. Left
        ''' unset, it goes out as Date.MinValue, 0001-01-01T00:00:00, rather than being omitted.
        ''' </summary>
        Private startDateField As Date
        
        ''' <summary>
        ''' Same rule as StartDate: an unset EndDate is sent as Date.MinValue, so both ends of the
        ''' range need real values.
        ''' </summary>
        Private endDateField As Date
        
        ''' <summary>
        ''' Holds one of two enum types, and its runtime type picks the element name: a
        ''' PermissionStatusEnum value is written as ChangedToPermissionStatus and a SalesStatusEnum
        ''' value as ChangedToSalesStatus. On reading, the element name decides which enum Item
        ''' receives, so callers should test its type before converting it. Any other type cannot be
        ''' mapped and serialization fails. Example: Item = 3 stores a boxed Integer, not an enum,
        ''' and fails; Nothing writes neither element.
        ''' </summary>
        Private itemField As Object
        
        ''' <summary>
        ''' Written after the status element, since declaration order sets element order.
        ''' </summary>
        Private pagingRequestField As PagingRequest
        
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
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("ChangedToPermissionStatus", GetType(PermissionStatusEnum)),  _
         System.Xml.Serialization.XmlElementAttribute("ChangedToSalesStatus", GetType(SalesStatusEnum))>  _
        Public Property Item() As Object
            Get
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PagingRequest() As PagingRequest
            Get
                Return Me.pagingRequestField
            End Get
            Set
                Me.pagingRequestField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class GetTicketItemsByStatusChangeResponse
        
        ''' <summary>
        ''' Status-change records come in a TicketItemStatusChangeInfoList wrapper. A reply without
        ''' that wrapper leaves this Nothing, so loops over the list must check for Nothing first.
        ''' </summary>
        Private ticketItemStatusChangeInfoListField() As TicketItemStatusChangeInfo
        
        Private pagingResultField As PagingResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata", IsNullable:=false)>  _
        Public Property TicketItemStatusChangeInfoList() As TicketItemStatusChangeInfo()
            Get
                Return Me.ticketItemStatusChangeInfoListField
            End Get
            Set
                Me.ticketItemStatusChangeInfoListField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PagingResult() As PagingResult
            Get
                Return Me.pagingResultField
            End Get
            Set
                Me.pagingResultField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class SearchTicketItemRequest
        
        ''' <summary>
        ''' Each Nothing string and each date whose Specified flag is False is left out of the
        ''' request, so only the criteria a caller actually assigns are sent.
        ''' </summary>
        Private ticketItemIdField As String
        
        Private permissionIdField As String
        
        Private permissionSerialNumberField As String
        
        Private identificationSearchCriteriaField As IdentificationSearchCriteria
        
        ''' <summary>
        ''' Value half of an optional date: XmlSerializer writes FromDate only while
        ''' FromDateSpecified is True, so both must be set together. Example: setting FromDate alone
        ''' leaves the flag False, and no FromDate element is sent.
        ''' </summary>
        Private fromDateField As Date
        
        ''' <summary>
        ''' Flag half of the pair, found by the serializer through its name pattern; when reading
        ''' XML it is set True only if the FromDate element was present.
        ''' </summary>
        Private fromDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Same pairing as FromDate: UntilDate goes out only when UntilDateSpecified is True, so a
        ''' search bounded on one side sends just one of the two dates.
        ''' </summary>
        Private untilDateField As Date
        
        Private untilDateFieldSpecified As Boolean
        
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
        Public Property PermissionId() As String
            Get
                Return Me.permissionIdField
            End Get
            Set
                Me.permissionIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PermissionSerialNumber() As String
            Get
                Return Me.permissionSerialNumberField
            End Get
            Set
                Me.permissionSerialNumberField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IdentificationSearchCriteria() As IdentificationSearchCriteria
            Get
                Return Me.identificationSearchCriteriaField
            End Get
            Set
                Me.identificationSearchCriteriaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FromDate() As Date
            Get
                Return Me.fromDateField
            End Get
            Set
                Me.fromDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FromDateSpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself out of the XML, while the serializer still
                ' consults it by name, so renaming either FromDate or FromDateSpecified alone
                ' breaks the pairing.
                Return Me.fromDateFieldSpecified
            End Get
            Set
                Me.fromDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UntilDate() As Date
            Get
                Return Me.untilDateField
            End Get
            Set
                Me.untilDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property UntilDateSpecified() As Boolean
            Get
                Return Me.untilDateFieldSpecified
            End Get
            Set
                Me.untilDateFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class SearchTicketItemResponse
        
        ''' <summary>
        ''' The only member of this response; there is no paging element, so the whole result
        ''' arrives as one TicketItemSearchResultList wrapper, or none when the field is Nothing.
        ''' </summary>
        Private ticketItemSearchResultListField() As TicketItemSearchResult
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata", IsNullable:=false)>  _
        Public Property TicketItemSearchResultList() As TicketItemSearchResult()
            Get
                Return Me.ticketItemSearchResultListField
            End Get
            Set
                Me.ticketItemSearchResultListField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class UpdateOrderItemAttributesRequest
        
        ''' <summary>
        ''' The item to update is named only by this string; a Nothing value leaves the element out
        ''' rather than sending an empty one.
        ''' </summary>
        Private orderItemIdField As String
        
        ''' <summary>
        ''' Written as an Attributes wrapper whose entries are in the catalog-data namespace, not
        ''' the sales-data namespace used by the list responses; an empty array still sends an empty
        ''' wrapper.
        ''' </summary>
        Private attributesField() As Attribute
        
        '''<remarks/>
        Public Property OrderItemId() As String
            Get
                Return Me.orderItemIdField
            End Get
            Set
                Me.orderItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Attributes() As Attribute()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class UpdateTicketItemAttributesRequest
        
        ''' <summary>
        ''' Ticket-item counterpart of UpdateOrderItemAttributesRequest, with the identifier element
        ''' named TicketItemId instead.
        ''' </summary>
        Private ticketItemIdField As String
        
        ''' <summary>
        ''' Same Attributes wrapper and item namespace as the order-item request, so one attribute
        ''' array can be assigned to either request.
        ''' </summary>
        Private attributesField() As Attribute
        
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
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Attributes() As Attribute()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelOrderRequest
        
        ''' <summary>
        ''' Identifier of the order to cancel; Nothing leaves the element out of the request.
        ''' </summary>
        Private orderIdField As String
        
        ''' <summary>
        ''' No Specified flag, so CancelationDate is always sent. Example: a request built with only
        ''' OrderId set sends 0001-01-01T00:00:00 as the date.
        ''' </summary>
        Private cancelationDateField As Date
        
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
        Public Property CancelationDate() As Date
            Get
                Return Me.cancelationDateField
            End Get
            Set
                Me.cancelationDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelOrderResponse
        
        ''' <summary>
        ''' The reply carries two separate identifiers, OriginalOrderId and CancelationOrderId, in
        ''' that element order.
        ''' </summary>
        Private originalOrderIdField As String
        
        Private cancelationOrderIdField As String
        
        ''' <summary>
        ''' Filled from the reply. A Date cannot be Nothing, so a missing element leaves
        ''' Date.MinValue, which looks the same as that date actually being sent.
        ''' </summary>
        Private cancelationSystemDateField As Date
        
        ''' <summary>
        ''' Same element name and type as in CreateOrderResponse and CommitReservedOrderResponse, so
        ''' one routine taking an AsynchronousExecutionToken can handle the token from any of the
        ''' three.
        ''' </summary>
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        '''<remarks/>
        Public Property OriginalOrderId() As String
            Get
                Return Me.originalOrderIdField
            End Get
            Set
                Me.originalOrderIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CancelationOrderId() As String
            Get
                Return Me.cancelationOrderIdField
            End Get
            Set
                Me.cancelationOrderIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CancelationSystemDate() As Date
            Get
                Return Me.cancelationSystemDateField
            End Get
            Set
                Me.cancelationSystemDateField = value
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
    Public Class CancelReservedOrderRequest
        
        ''' <summary>
        ''' Same fields and element names as CancelOrderRequest, but it is a separate type with no
        ''' shared base, so values must be copied field by field to switch between the two.
        ''' </summary>
        Private orderIdField As String
        
        ''' <summary>
        ''' As in CancelOrderRequest, this date is always written and defaults to Date.MinValue when
        ''' unset.
        ''' </summary>
        Private cancelationDateField As Date
        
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
        Public Property CancelationDate() As Date
            Get
                Return Me.cancelationDateField
            End Get
            Set
                Me.cancelationDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelReservedOrderResponse
        
        ''' <summary>
        ''' Unlike CancelOrderResponse, this reply carries a ConfirmationNumber and has no second
        ''' order identifier or execution token.
        ''' </summary>
        Private orderIdField As String
        
        Private confirmationNumberField As String
        
        ''' <summary>
        ''' Like the other cancellation date, a missing element leaves Date.MinValue rather than any
        ''' marker of absence.
        ''' </summary>
        Private cancelationSystemDateField As Date
        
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
        Public Property CancelationSystemDate() As Date
            Get
                Return Me.cancelationSystemDateField
            End Get
            Set
                Me.cancelationSystemDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CommitReservedOrderResponse
        
        ''' <summary>
        ''' Same first three elements as CreateOrderResponse, in the same order, but without the
        ''' OrderElements array.
        ''' </summary>
        Private orderIdField As String
        
        Private confirmationNumberField As String
        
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
    End Class
    
End Namespace
