' Defines the request and response bodies that the sales service exchanges as XML for order-item
' cancellation, reserved orders, identification checks and blocking, price and contingent lookups,
' and ticket-item identification changes. Each class only holds private fields behind get/set
' properties, so XmlSerializer does all the work, guided by the attributes on the classes and
' properties. Every class is declared as an anonymous schema type in one shared messages
' namespace, so its XML element name comes from the element that wraps it, not from the class
' name. Value-type members that are optional are paired with an XML-ignored Boolean whose name
' ends in Specified. A caller must set that flag for the value to be sent. Option Strict Off lets
' callers late-bind the Object-typed Item properties without casting.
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
    Public Class CancelOrderItemRequest
        
        ''' <summary>
        ''' Reference fields start as Nothing, and XmlSerializer leaves a Nothing string out of the
        ''' message. A request sent without setting OrderId therefore has no order element at all,
        ''' rather than an empty one.
        ''' </summary>
        Private orderIdField As String
        
        Private orderItemIdField As String
        
        ''' <summary>
        ''' Date is a value type and has no Specified companion here, so it is always written. If it
        ''' is never assigned, it goes out as Date.MinValue (0001-01-01T00:00:00) instead of being
        ''' omitted.
        ''' </summary>
        Private cancelationDateField As Date
        
        '''<remarks/>
        Public Property OrderId() As String
            Get
                ' These accessors, like every accessor in the file, pass straight through to the
                ' backing field with no checks. The DebuggerStepThrough attribute on each class
                ' makes the debugger step over them.
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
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
    Public Class CancelOrderItemResponse
        
        ''' <summary>
        ''' XmlSerializer fills this response when it reads the reply. It holds two separate order
        ''' ids, one named as the original and one as the cancellation order. The code keeps them as
        ''' independent strings and never relates them.
        ''' </summary>
        Private originalOrderIdField As String
        
        Private cancelationOrderIdField As String
        
        ''' <summary>
        ''' Like the request's CancelationDate, this date has no Specified flag. A reply without the
        ''' element therefore deserializes to Date.MinValue, and a caller cannot tell a missing date
        ''' from that minimum value.
        ''' </summary>
        Private cancelationSystemDateField As Date
        
        ''' <summary>
        ''' The token type is declared elsewhere in the namespace. When the reply carries no such
        ''' element, this field stays Nothing, so check it for Nothing before reading its members.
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
    Public Class CancelOrderItemsRequest
        
        ''' <summary>
        ''' The multi-item cancel request reuses the single-item fields OrderId, OrderItemId and
        ''' CancelationDate. It adds a quantity plus three optional correction values: a unit price,
        ''' a base unit price and a rule id.
        ''' </summary>
        Private orderIdField As String
        
        Private orderItemIdField As String
        
        ''' <summary>
        ''' ULong maps to the schema's unsigned long, so a negative quantity cannot be set. With no
        ''' Specified flag, an unassigned quantity is still sent, as 0.
        ''' </summary>
        Private quantityField As ULong
        
        ''' <summary>
        ''' Price is a reference type, so leaving it Nothing drops the corrected unit price element
        ''' from the XML. The request then goes out with no price correction and needs no flag for
        ''' that.
        ''' </summary>
        Private correctedOrderItemUnitPriceField As Price
        
        Private cancelationDateField As Date
        
        ''' <summary>
        ''' The rule id and the base unit price below are independent of the corrected unit price.
        ''' Nothing in this class requires them to be set together, so any such rule has to be
        ''' enforced by the caller or the service.
        ''' </summary>
        Private correctedOrderItemRuleIdField As String
        
        Private correctedOrderItemBaseUnitPriceField As Price
        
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
        Public Property OrderItemId() As String
            Get
                Return Me.orderItemIdField
            End Get
            Set
                Me.orderItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Quantity() As ULong
            Get
                Return Me.quantityField
            End Get
            Set
                ' The setter stores any ULong unchanged. A quantity larger than what was ordered
                ' is not caught here; checking it is left to the code outside this class.
                Me.quantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CorrectedOrderItemUnitPrice() As Price
            Get
                Return Me.correctedOrderItemUnitPriceField
            End Get
            Set
                Me.correctedOrderItemUnitPriceField = value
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
        
        '''<remarks/>
        Public Property CorrectedOrderItemRuleId() As String
            Get
                Return Me.correctedOrderItemRuleIdField
            End Get
            Set
                Me.correctedOrderItemRuleIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CorrectedOrderItemBaseUnitPrice() As Price
            Get
                Return Me.correctedOrderItemBaseUnitPriceField
            End Get
            Set
                Me.correctedOrderItemBaseUnitPriceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelOrderItemsResponse
        
        Private originalOrderIdField As String
        
        Private cancelationOrderIdField As String
        
        ''' <summary>
        ''' This third order id has no counterpart in CancelOrderItemResponse. If the reply omits
        ''' it, it stays Nothing, so callers of the multi-item cancel must be ready for it to be
        ''' either set or empty.
        ''' </summary>
        Private correctionOrderIdField As String
        
        Private cancelationSystemDateField As Date
        
        ''' <summary>
        ''' Reading the response gives the same token semantics as in the single-item response:
        ''' Nothing when the element is absent.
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
        Public Property CorrectionOrderId() As String
            Get
                Return Me.correctionOrderIdField
            End Get
            Set
                Me.correctionOrderIdField = value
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
    Public Class CancelTicketOrderItemsRequest
        
        Private orderIdField As String
        
        Private orderItemIdField As String
        
        ''' <summary>
        ''' This request picks individual tickets by id instead of using the Quantity count of
        ''' CancelOrderItemsRequest. Every other field matches that request one for one, including
        ''' the three correction values.
        ''' </summary>
        Private ticketItemIdListField() As String
        
        Private correctedOrderItemUnitPriceField As Price
        
        Private cancelationDateField As Date
        
        Private correctedOrderItemRuleIdField As String
        
        Private correctedOrderItemBaseUnitPriceField As Price
        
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
        Public Property OrderItemId() As String
            Get
                Return Me.orderItemIdField
            End Get
            Set
                Me.orderItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Id", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property TicketItemIdList() As String()
            Get
                ' Because of XmlArrayItem, the list is written as a TicketItemIdList wrapper
                ' element holding one Id element per entry. The Id elements are placed in the
                ' common-data namespace, not the messages namespace. A Nothing array drops the
                ' wrapper entirely, while an empty array writes an empty wrapper.
                Return Me.ticketItemIdListField
            End Get
            Set
                ' The setter keeps the caller's array reference and does not copy it. Changing an
                ' entry in that array after the assignment changes what is later serialized.
                Me.ticketItemIdListField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CorrectedOrderItemUnitPrice() As Price
            Get
                Return Me.correctedOrderItemUnitPriceField
            End Get
            Set
                Me.correctedOrderItemUnitPriceField = value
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
        
        '''<remarks/>
        Public Property CorrectedOrderItemRuleId() As String
            Get
                Return Me.correctedOrderItemRuleIdField
            End Get
            Set
                Me.correctedOrderItemRuleIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CorrectedOrderItemBaseUnitPrice() As Price
            Get
                Return Me.correctedOrderItemBaseUnitPriceField
            End Get
            Set
                Me.correctedOrderItemBaseUnitPriceField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class CancelTicketOrderItemsResponse
        
        ''' <summary>
        ''' This class has exactly the same fields as CancelOrderItemsResponse. The two are still
        ''' separate types, so one cannot be assigned to a variable of the other without conversion
        ''' code.
        ''' </summary>
        Private originalOrderIdField As String
        
        Private cancelationOrderIdField As String
        
        Private correctionOrderIdField As String
        
        Private cancelationSystemDateField As Date
        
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
        Public Property CorrectionOrderId() As String
            Get
                Return Me.correctionOrderIdField
            End Get
            Set
                Me.correctionOrderIdField = value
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
    Public Class CreateReservedOrderResponse
        
        ''' <summary>
        ''' Both values arrive as plain strings with no Specified flag. A reply missing either
        ''' element leaves that property as Nothing, and no check here guarantees that a
        ''' confirmation number accompanies an order id.
        ''' </summary>
        Private orderIdField As String
        
        Private confirmationNumberField As String
        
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class UpdateReservedOrderResponse
        
        ''' <summary>
        ''' This class has the same two fields as CreateReservedOrderResponse but is a distinct
        ''' type, so code that handles both must treat them separately or copy the values across.
        ''' </summary>
        Private orderIdField As String
        
        Private confirmationNumberField As String
        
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
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class ValidateIdentificationRequest
        
        ''' <summary>
        ''' Holds exactly one of two element choices. It is declared as Object so that XmlSerializer
        ''' can read the XML element name from the type of the value it contains at run time.
        ''' </summary>
        Private itemField As Object
        
        Private contractorIdField As String
        
        Private productIdField As String
        
        ''' <summary>
        ''' The id strings in this request have no Specified companions because a reference type can
        ''' simply be Nothing. Any id left unset is omitted from the XML.
        ''' </summary>
        Private consumerCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("DataCarrier", GetType(DataCarrier)),  _
         System.Xml.Serialization.XmlElementAttribute("Identification", GetType(Identification))>  _
        Public Property Item() As Object
            Get
                ' Because of the two XmlElement attributes, a DataCarrier instance is written as a
                ' DataCarrier element and an Identification instance as an Identification element.
                ' When reading, the element name decides which of the two types is created. A
                ' value of any other type makes XmlSerializer throw InvalidOperationException
                ' during serialization.
                Return Me.itemField
            End Get
            Set
                ' The compiler accepts any assignment here because the type is Object, so a wrong
                ' type is only caught when the request is serialized. Code that reads Item should
                ' test it with TypeOf before casting to DataCarrier or Identification.
                Me.itemField = value
            End Set
        End Property
        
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
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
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
    Public Class BlockIdentificationRequest
        
        ''' <summary>
        ''' The Identification to block is a reference type and is omitted if left Nothing. The
        ''' remaining members describe the block, and most of them are optional value types with
        ''' Specified flags.
        ''' </summary>
        Private identificationField As Identification
        
        Private contractorIdField As String
        
        ''' <summary>
        ''' BlockingReasonEnum is a value type, so this field always holds something, initially the
        ''' enum's zero value. Only the paired flag below decides whether it appears in the XML.
        ''' </summary>
        Private blockingReasonField As BlockingReasonEnum
        
        ''' <summary>
        ''' XmlSerializer links this flag to BlockingReason only by name, the member name followed
        ''' by Specified. It writes BlockingReason only while the flag is True, and sets the flag to
        ''' True when it reads the element.
        ''' </summary>
        Private blockingReasonFieldSpecified As Boolean
        
        Private blockingInfoField As String
        
        ''' <summary>
        ''' Example: setting BlockingStartDate to a date while leaving BlockingStartDateSpecified
        ''' False sends no start date at all. The date is written only once the flag is True.
        ''' </summary>
        Private blockingStartDateField As Date
        
        Private blockingStartDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' Each card and barrier switch has its own flag, so that sending False stays different
        ''' from sending nothing. Setting PullCardInAtCheckIn = False with its flag False omits the
        ''' element, while the same value with its flag True writes an explicit false.
        ''' </summary>
        Private pullCardInAtCheckInField As Boolean
        
        Private pullCardInAtCheckInFieldSpecified As Boolean
        
        Private pullCardInAtCheckOutField As Boolean
        
        Private pullCardInAtCheckOutFieldSpecified As Boolean
        
        Private closeBarrierAtCheckInField As Boolean
        
        Private closeBarrierAtCheckInFieldSpecified As Boolean
        
        Private closeBarrierAtCheckOutField As Boolean
        
        Private closeBarrierAtCheckOutFieldSpecified As Boolean
        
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
        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set
                Me.contractorIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BlockingReason() As BlockingReasonEnum
            Get
                Return Me.blockingReasonField
            End Get
            Set
                ' Assigning the reason does not touch BlockingReasonSpecified. The two setters are
                ' independent, so the caller has to set the flag to True as well, or the reason is
                ' silently dropped.
                Me.blockingReasonField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BlockingReasonSpecified() As Boolean
            Get
                ' XmlIgnore keeps the flag itself out of the XML. Renaming either BlockingReason
                ' or this property breaks the name-based pairing without any compile error, and
                ' the reason is then always written.
                Return Me.blockingReasonFieldSpecified
            End Get
            Set
                Me.blockingReasonFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BlockingInfo() As String
            Get
                Return Me.blockingInfoField
            End Get
            Set
                Me.blockingInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BlockingStartDate() As Date
            Get
                Return Me.blockingStartDateField
            End Get
            Set
                Me.blockingStartDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BlockingStartDateSpecified() As Boolean
            Get
                Return Me.blockingStartDateFieldSpecified
            End Get
            Set
                Me.blockingStartDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PullCardInAtCheckIn() As Boolean
            Get
                Return Me.pullCardInAtCheckInField
            End Get
            Set
                Me.pullCardInAtCheckInField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PullCardInAtCheckInSpecified() As Boolean
            Get
                Return Me.pullCardInAtCheckInFieldSpecified
            End Get
            Set
                Me.pullCardInAtCheckInFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PullCardInAtCheckOut() As Boolean
            Get
                Return Me.pullCardInAtCheckOutField
            End Get
            Set
                Me.pullCardInAtCheckOutField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PullCardInAtCheckOutSpecified() As Boolean
            Get
                Return Me.pullCardInAtCheckOutFieldSpecified
            End Get
            Set
                Me.pullCardInAtCheckOutFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CloseBarrierAtCheckIn() As Boolean
            Get
                Return Me.closeBarrierAtCheckInField
            End Get
            Set
                Me.closeBarrierAtCheckInField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CloseBarrierAtCheckInSpecified() As Boolean
            Get
                Return Me.closeBarrierAtCheckInFieldSpecified
            End Get
            Set
                Me.closeBarrierAtCheckInFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CloseBarrierAtCheckOut() As Boolean
            Get
                Return Me.closeBarrierAtCheckOutField
            End Get
            Set
                Me.closeBarrierAtCheckOutField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CloseBarrierAtCheckOutSpecified() As Boolean
            Get
                Return Me.closeBarrierAtCheckOutFieldSpecified
            End Get
            Set
                Me.closeBarrierAtCheckOutFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class BlockIdentificationResponse
        
        ''' <summary>
        ''' With no Specified flag, a reply without a Blocked element reads as False, which cannot
        ''' be told apart from an explicit False.
        ''' </summary>
        Private blockedField As Boolean
        
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        '''<remarks/>
        Public Property Blocked() As Boolean
            Get
                Return Me.blockedField
            End Get
            Set
                Me.blockedField = value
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
    Public Class UnblockIdentificationRequest
        
        ''' <summary>
        ''' The unblock request carries only the identification and a contractor id. None of the
        ''' reason, start date or card and barrier options of the block request apply here.
        ''' </summary>
        Private identificationField As Identification
        
        Private contractorIdField As String
        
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
        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set
                Me.contractorIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class UnblockIdentificationResponse
        
        ''' <summary>
        ''' Mirrors BlockIdentificationResponse. A missing Unblocked element also reads as False,
        ''' and the token stays Nothing when it is absent.
        ''' </summary>
        Private unblockedField As Boolean
        
        Private asynchronousExecutionTokenField As AsynchronousExecutionToken
        
        '''<remarks/>
        Public Property Unblocked() As Boolean
            Get
                Return Me.unblockedField
            End Get
            Set
                Me.unblockedField = value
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
    Public Class GetIdentificationsResponse
        
        ''' <summary>
        ''' Each entry is written as an Identification element inside an Identifications wrapper,
        ''' with the entries placed in the common catalog data namespace. Because IsNullable is
        ''' False, entries are never marked with xsi:nil.
        ''' </summary>
        Private identificationsField() As Identification
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Identifications() As Identification()
            Get
                Return Me.identificationsField
            End Get
            Set
                Me.identificationsField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class GetIdentificationStatusRequest
        
        ''' <summary>
        ''' Same two fields as UnblockIdentificationRequest, kept as its own type so that each
        ''' operation has a distinct request class.
        ''' </summary>
        Private identificationField As Identification
        
        Private contractorIdField As String
        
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
        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set
                Me.contractorIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class GetAllIdentificationConsumptionPricesResponse
        
        ''' <summary>
        ''' The array-item attribute here names neither an element nor a namespace, so the entries
        ''' use XmlSerializer's defaults rather than the common-data namespaces used by the other
        ''' lists. A reply with no list leaves this field Nothing, not an empty array.
        ''' </summary>
        Private identificationPriceListField() As IdentificationPrice
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property IdentificationPriceList() As IdentificationPrice()
            Get
                Return Me.identificationPriceListField
            End Get
            Set
                Me.identificationPriceListField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class DetermineAvailableContingentRequest
        
        Private catalogIdField As String
        
        Private productIdField As String
        
        ''' <summary>
        ''' StartDate and EndDate form an optional window, and each is sent only when its flag is
        ''' True. Example: setting StartDate and StartDateSpecified = True while leaving
        ''' EndDateSpecified False sends a start with no end. Nothing here checks that EndDate comes
        ''' after StartDate.
        ''' </summary>
        Private startDateField As Date
        
        Private startDateFieldSpecified As Boolean
        
        Private endDateField As Date
        
        Private endDateFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property CatalogId() As String
            Get
                Return Me.catalogIdField
            End Get
            Set
                Me.catalogIdField = value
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
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property StartDateSpecified() As Boolean
            Get
                Return Me.startDateFieldSpecified
            End Get
            Set
                Me.startDateFieldSpecified = value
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
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property EndDateSpecified() As Boolean
            Get
                Return Me.endDateFieldSpecified
            End Get
            Set
                Me.endDateFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class DetermineAvailableContingentResponse
        
        ''' <summary>
        ''' Long is a signed 64-bit type, so the class itself does not stop a negative contingent
        ''' from being read or set.
        ''' </summary>
        Private availableContingentField As Long
        
        Private availableContingentFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property availableContingent() As Long
            Get
                ' The property name starts with a lowercase letter, and no XmlElement attribute
                ' renames it, so the XML element is also named availableContingent. Changing the
                ' property to Pascal case would change the element name on the wire, and replies
                ' would then no longer bind to it.
                Return Me.availableContingentField
            End Get
            Set
                Me.availableContingentField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property availableContingentSpecified() As Boolean
            Get
                ' When the reply omits the element, this flag stays False and availableContingent
                ' reads 0. Check the flag before treating 0 as a real count.
                Return Me.availableContingentFieldSpecified
            End Get
            Set
                Me.availableContingentFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class ReplaceTicketItemIdentificationRequest
        
        ''' <summary>
        ''' The whole request is a single choice between two replacement types, with no order or
        ''' contractor ids beside it.
        ''' </summary>
        Private itemField As Object
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("CodedTicketItemReplacement", GetType(CodedTicketItemReplacement)),  _
         System.Xml.Serialization.XmlElementAttribute("UncodedTicketItemReplacement", GetType(UncodedTicketItemReplacement))>  _
        Public Property Item() As Object
            Get
                ' As with ValidateIdentificationRequest.Item, the type of the value decides the
                ' element name: CodedTicketItemReplacement or UncodedTicketItemReplacement. Any
                ' other type makes serialization fail.
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class ReplaceTicketItemIdentificationResponse
        
        ''' <summary>
        ''' The reply returns an order id, and a token that stays Nothing if the reply has no token
        ''' element.
        ''' </summary>
        Private orderIdField As String
        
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
    Public Class AddTicketItemIdentificationRequest
        
        ''' <summary>
        ''' Unlike the other identification requests, this one has no contractor id. It carries only
        ''' the ticket item id and the identification to attach, and each is omitted if left
        ''' Nothing.
        ''' </summary>
        Private ticketItemIdField As String
        
        Private identificationField As Identification
        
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
        Public Property Identification() As Identification
            Get
                Return Me.identificationField
            End Get
            Set
                ' The setter stores the caller's object reference and does not copy it. Changing
                ' that Identification later, before the request is sent, changes the serialized
                ' request.
                Me.identificationField = value
            End Set
        End Property
    End Class
    
End Namespace
