' Plain data classes that the XML serializer fills from, and writes into, SOAP message content
' about ticket items, identifications, prices, blocking state, sellers and paging. Each public
' property reads or writes one private backing field and does nothing else, so there is no
' validation and callers can build any mix of values, including Nothing. An optional value-type
' element is modelled as a value property paired with a Boolean property ending in Specified; the
' serializer checks that flag to decide whether to write the element, and sets it when reading.
' Objects nest only by reference: TicketItemDetails and TicketItemSearchResult hold ContactInfo,
' Seller, IdentificationReplacement and OrderStateHistory instances, and draw on Identification,
' Price, Value and Attribute from the same namespace.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Xml.Serialization

Namespace SalesService
    
    ''' <summary>
    ''' Holds the outcome of an e-ticket operation. Serializable lets runtime serializers copy the
    ''' private fields, including the Specified flags. DebuggerStepThrough makes the debugger step
    ''' over these one-line accessors. XmlType puts the class's elements in the e-ticket data
    ''' namespace. The serializer matches incoming elements by name and namespace and ignores any it
    ''' does not recognise, so a namespace that does not match the service's messages leaves
    ''' properties at their defaults without raising an error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/eticketdata")>  _
    Public Class ETicketSystemResult
        
        ''' <summary>
        ''' Has no Specified companion, so Status is written every time; an instance whose Status
        ''' was never assigned sends the enumeration's zero value.
        ''' </summary>
        Private statusField As ETicketStatus
        
        ''' <summary>
        ''' A WebLink of Nothing makes the serializer leave the element out entirely, while an empty
        ''' string still produces an empty element.
        ''' </summary>
        Private webLinkField As String
        
        Private canceledField As Boolean
        
        ''' <summary>
        ''' Decides whether Canceled goes on the wire at all. While this is False, even Canceled =
        ''' True is left out of the output. After a read, True means the element was in the message,
        ''' and False means Canceled is only the default False.
        ''' </summary>
        Private canceledFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property Status() As ETicketStatus
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property WebLink() As String
            Get
                Return Me.webLinkField
            End Get
            Set
                Me.webLinkField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Canceled() As Boolean
            Get
                Return Me.canceledField
            End Get
            Set
                ' Assigning Canceled does not touch CanceledSpecified, so a caller that wants the
                ' value sent must set both properties.
                Me.canceledField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CanceledSpecified() As Boolean
            Get
                ' XmlIgnore keeps this flag out of the XML itself. The serializer still finds it
                ' through the name pattern value-name plus Specified and uses it to gate the
                ' Canceled element.
                Return Me.canceledFieldSpecified
            End Get
            Set
                Me.canceledFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class GenericIdentification
        Inherits ETicketAbleIdentification
        
        ''' <summary>
        ''' Derives from ETicketAbleIdentification, so an instance can stand wherever that base type
        ''' is expected, and the serializer writes the inherited members ahead of the six strings
        ''' declared here. Every field here is a string, so any left as Nothing is simply omitted
        ''' and nothing forces a value to be present.
        ''' </summary>
        Private identificatorField As String
        
        Private typeField As String
        
        Private subTypeField As String
        
        Private infoField1Field As String
        
        Private infoField2Field As String
        
        Private externalIdField As String
        
        '''<remarks/>
        Public Property Identificator() As String
            Get
                Return Me.identificatorField
            End Get
            Set
                ' No XmlElement attribute renames these properties, so element names come straight
                ' from the property names. Renaming a property such as Identificator therefore
                ' changes the XML the service sends or expects.
                Me.identificatorField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                ' Type is an ordinary identifier in Visual Basic, not a reserved word, so this
                ' property maps to an element named Type like any other string member.
                Me.typeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SubType() As String
            Get
                Return Me.subTypeField
            End Get
            Set
                Me.subTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InfoField1() As String
            Get
                Return Me.infoField1Field
            End Get
            Set
                Me.infoField1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property InfoField2() As String
            Get
                Return Me.infoField2Field
            End Get
            Set
                Me.infoField2Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ExternalId() As String
            Get
                Return Me.externalIdField
            End Get
            Set
                ' ExternalId is kept apart from Identificator. Setting one never fills the other,
                ' and both travel as independent elements.
                Me.externalIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class UncodedTicketItemReplacement
        
        ''' <summary>
        ''' Names a ticket item by its Id string, together with an identification to retire and one
        ''' to use in its place. Both identification properties hold references. If the same
        ''' instance is assigned to both, the serializer writes it twice as separate copies, and
        ''' reading it back gives two distinct objects.
        ''' </summary>
        Private ticketItemIdField As String
        
        Private oldIdentificationField As Identification
        
        Private newIdentificationField As Identification
        
        '''<remarks/>
        Public Property TicketItemId() As String
            Get
                Return Me.ticketItemIdField
            End Get
            Set
                ' TicketItemId is a plain string and is not checked against any item here. A
                ' Nothing value drops the element, so the receiver sees no item reference at all.
                Me.ticketItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OldIdentification() As Identification
            Get
                Return Me.oldIdentificationField
            End Get
            Set
                Me.oldIdentificationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewIdentification() As Identification
            Get
                Return Me.newIdentificationField
            End Get
            Set
                Me.newIdentificationField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class IdentificationPrice
        
        ''' <summary>
        ''' A priced identification in the message namespace. It combines an identification, product
        ''' and category ids, an optional validity start, a quantity, a value and price pair, and
        ''' repeat and payment counters. Only ValidityStartDate, RepeatInterval and
        ''' PreviousPaymentsCount can be left out. Quantity and LastUpdated are value types without
        ''' a flag, so they are always written.
        ''' </summary>
        Private identificationField As Identification
        
        Private productIdField As String
        
        Private consumerCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        Private validityStartDateField As Date
        
        ''' <summary>
        ''' With this flag False, ValidityStartDate is not written, so its default DateTime.MinValue
        ''' never appears in the message. After a read, False means the message carried no start
        ''' date.
        ''' </summary>
        Private validityStartDateFieldSpecified As Boolean
        
        ''' <summary>
        ''' ULong covers 0 up to 18446744073709551615 and cannot hold a negative count. Because
        ''' there is no Specified flag, a quantity of 0 is written as 0 rather than left out. Under
        ''' Option Strict Off, assigning a negative Integer here compiles but fails at run time with
        ''' an OverflowException while integer overflow checks are on.
        ''' </summary>
        Private quantityField As ULong
        
        ''' <summary>
        ''' Value and Price are separate object references with no link between them here. Setting
        ''' one does not compute or alter the other.
        ''' </summary>
        Private valueField As Value
        
        Private priceField As Price
        
        Private permissionSerialNumberField As String
        
        Private repeatIntervalField As ULong
        
        ''' <summary>
        ''' RepeatInterval is optional. For example, setting RepeatInterval = 7 without
        ''' RepeatIntervalSpecified = True sends no interval, while setting the flag and leaving the
        ''' value at 0 sends an explicit 0.
        ''' </summary>
        Private repeatIntervalFieldSpecified As Boolean
        
        ''' <summary>
        ''' No flag accompanies LastUpdated, so an instance that never had it set sends
        ''' DateTime.MinValue as its last update.
        ''' </summary>
        Private lastUpdatedField As Date
        
        Private previousPaymentsCountField As Integer
        
        ''' <summary>
        ''' PreviousPaymentsCount is an Integer from -2147483648 to 2147483647. Negative values are
        ''' not rejected here, and the count is written only when this flag is True.
        ''' </summary>
        Private previousPaymentsCountFieldSpecified As Boolean
        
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
        
        '''<remarks/>
        Public Property ValidityStartDate() As Date
            Get
                Return Me.validityStartDateField
            End Get
            Set
                Me.validityStartDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValidityStartDateSpecified() As Boolean
            Get
                Return Me.validityStartDateFieldSpecified
            End Get
            Set
                Me.validityStartDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Quantity() As ULong
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Value() As Value
            Get
                Return Me.valueField
            End Get
            Set
                ' The property, its type and the setter's implicit parameter are all called Value.
                ' Inside Set, the lowercase value is the parameter, so this line stores the
                ' incoming object in the field rather than referring to the type.
                Me.valueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Price() As Price
            Get
                Return Me.priceField
            End Get
            Set
                Me.priceField = value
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
        Public Property RepeatInterval() As ULong
            Get
                Return Me.repeatIntervalField
            End Get
            Set
                Me.repeatIntervalField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RepeatIntervalSpecified() As Boolean
            Get
                Return Me.repeatIntervalFieldSpecified
            End Get
            Set
                Me.repeatIntervalFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastUpdated() As Date
            Get
                Return Me.lastUpdatedField
            End Get
            Set
                Me.lastUpdatedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PreviousPaymentsCount() As Integer
            Get
                Return Me.previousPaymentsCountField
            End Get
            Set
                Me.previousPaymentsCountField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PreviousPaymentsCountSpecified() As Boolean
            Get
                Return Me.previousPaymentsCountFieldSpecified
            End Get
            Set
                Me.previousPaymentsCountFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class IdentificationBlockingStatusInfo
        
        ''' <summary>
        ''' Describes why and when an identification is blocked. Every value-type member has its own
        ''' Specified flag, and only BlockingInfo, a string, relies on Nothing to be omitted. A
        ''' freshly constructed instance therefore serializes as an element with no children, and
        ''' one read from a message reports exactly which parts were present.
        ''' </summary>
        Private blockingReasonField As BlockingReasonEnum
        
        ''' <summary>
        ''' BlockingReason defaults to the enumeration's zero value. Check this flag before treating
        ''' that value as a reason the message actually gave.
        ''' </summary>
        Private blockingReasonFieldSpecified As Boolean
        
        Private blockingInfoField As String
        
        ''' <summary>
        ''' Declared as DateTime while neighbouring classes use Date. Both names denote the same
        ''' type, so values can be copied between classes with no conversion.
        ''' </summary>
        Private blockingStartDateField As DateTime
        
        Private blockingStartDateFieldSpecified As Boolean
        
        Private expiryDateField As DateTime
        
        ''' <summary>
        ''' ExpiryDate and BlockingStartDate are gated separately. A message may carry a start with
        ''' no expiry, and nothing here requires the expiry to fall after the start.
        ''' </summary>
        Private expiryDateFieldSpecified As Boolean
        
        Private registrationDateField As DateTime
        
        ''' <summary>
        ''' RegistrationDate follows the same rule: it is written only when this flag is True, and
        ''' otherwise it reads back as DateTime.MinValue.
        ''' </summary>
        Private registrationDateFieldSpecified As Boolean
        
        Private currentStateField As LifeCycleStateEnum
        
        ''' <summary>
        ''' CurrentState is the only LifeCycleStateEnum member in these classes. Like the other
        ''' enumerations here, it is omitted unless its flag is set.
        ''' </summary>
        Private currentStateFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property BlockingReason() As BlockingReasonEnum
            Get
                Return Me.blockingReasonField
            End Get
            Set
                Me.blockingReasonField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BlockingReasonSpecified() As Boolean
            Get
                Return Me.blockingReasonFieldSpecified
            End Get
            Set
                ' Flags and values are copied independently. Code that copies BlockingReason from
                ' another instance without also copying BlockingReasonSpecified will find that the
                ' reason vanishes when the copy is serialized.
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
        Public Property BlockingStartDate() As DateTime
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
        Public Property ExpiryDate() As DateTime
            Get
                Return Me.expiryDateField
            End Get
            Set
                Me.expiryDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ExpiryDateSpecified() As Boolean
            Get
                Return Me.expiryDateFieldSpecified
            End Get
            Set
                Me.expiryDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RegistrationDate() As DateTime
            Get
                Return Me.registrationDateField
            End Get
            Set
                Me.registrationDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property RegistrationDateSpecified() As Boolean
            Get
                Return Me.registrationDateFieldSpecified
            End Get
            Set
                Me.registrationDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CurrentState() As LifeCycleStateEnum
            Get
                Return Me.currentStateField
            End Get
            Set
                Me.currentStateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CurrentStateSpecified() As Boolean
            Get
                Return Me.currentStateFieldSpecified
            End Get
            Set
                Me.currentStateFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class TicketItemDetails
        
        ''' <summary>
        ''' The detailed view of one ticket item, covering its own state, its order and order item,
        ''' the permission it carries, catalog categories and pricing. Array members are plain
        ''' arrays stored by reference. A Nothing array omits its wrapper element, while an empty
        ''' array writes an empty wrapper, so the two can be told apart on the wire.
        ''' </summary>
        Private attributesField() As Attribute
        
        ''' <summary>
        ''' CancellationAllowed and RenewalAllowed have no Specified flag and are always written. An
        ''' unset instance therefore reports False for both, indistinguishable in the XML from an
        ''' explicit denial.
        ''' </summary>
        Private cancellationAllowedField As Boolean
        
        Private consumerCategoryIdField As String
        
        Private consumerCategoryNameField As String
        
        ''' <summary>
        ''' ContactInfo, OrderContact and OrderItemContact are three independent references. Each is
        ''' written as its own element, and assigning one instance to all three serializes three
        ''' copies.
        ''' </summary>
        Private contactInfoField As ContactInfo
        
        Private contractorIdField As String
        
        Private contractorNameField As String
        
        Private idField As String
        
        ''' <summary>
        ''' Reuses IdentificationReplacement, declared below, so each entry carries an old and new
        ''' identification with a replacement status and date.
        ''' </summary>
        Private identificationReplacementListField() As IdentificationReplacement
        
        ''' <summary>
        ''' IdentificationStatus has no flag and is always written. An instance that never assigned
        ''' it sends the enumeration's zero value.
        ''' </summary>
        Private identificationStatusField As IdentificationStatusEnum
        
        Private identificationsField() As Identification
        
        Private isAddOnField As Boolean
        
        ''' <summary>
        ''' IsAddOn, IsDepotTicket and IsPackageItem are optional flags. A reader should consult the
        ''' matching Specified property before treating False as an answer from the service.
        ''' </summary>
        Private isAddOnFieldSpecified As Boolean
        
        Private isDepotTicketField As Boolean
        
        Private isDepotTicketFieldSpecified As Boolean
        
        Private isPackageItemField As Boolean
        
        Private isPackageItemFieldSpecified As Boolean
        
        ''' <summary>
        ''' NextTicketItemId and OriginalTicketItemId hold only id strings. Nothing here resolves
        ''' them to other TicketItemDetails objects or checks that they refer to existing items.
        ''' </summary>
        Private nextTicketItemIdField As String
        
        Private orderContactField As ContactInfo
        
        ''' <summary>
        ''' OrderDate is always written, whereas OrderIsCreatedAsReservation is optional. The
        ''' default DateTime.MinValue is sent if the date was never set.
        ''' </summary>
        Private orderDateField As Date
        
        Private orderIdField As String
        
        Private orderIsCreatedAsReservationField As Boolean
        
        Private orderIsCreatedAsReservationFieldSpecified As Boolean
        
        Private orderItemAttributesField() As Attribute
        
        Private orderItemContactField As ContactInfo
        
        Private orderItemIdField As String
        
        ''' <summary>
        ''' OrderItemType carries no flag, so the zero value of OrderTypeEnum is sent for an
        ''' instance that never set it.
        ''' </summary>
        Private orderItemTypeField As OrderTypeEnum
        
        ''' <summary>
        ''' Entries are OrderStateHistory objects, each with one field name, a text value and who
        ''' made the change. IsNullable false on the item attribute means Nothing entries are
        ''' skipped instead of written as nil elements.
        ''' </summary>
        Private orderStateHistoriesField() As OrderStateHistory
        
        ''' <summary>
        ''' OrderStatus and TicketItemStatus share SalesStatusEnum but differ in presence.
        ''' OrderStatus is always written, while TicketItemStatus is written only when
        ''' TicketItemStatusSpecified is True.
        ''' </summary>
        Private orderStatusField As SalesStatusEnum
        
        Private originalTicketItemIdField As String
        
        Private pendingInfoField As String
        
        Private permissionIdField As String
        
        Private permissionSerialNumberField As String
        
        ''' <summary>
        ''' PermissionStartDate has no flag in this class and is always written, whereas
        ''' TicketItemSearchResult pairs the same member with PermissionStartDateSpecified.
        ''' </summary>
        Private permissionStartDateField As Date
        
        Private permissionStatusField As PermissionStatusEnum
        
        ''' <summary>
        ''' PermissionStatus and PermissionType are both always written. An unset instance therefore
        ''' sends each enumeration's zero value.
        ''' </summary>
        Private permissionTypeField As PermissionTypeEnum
        
        ''' <summary>
        ''' Each category appears as an id string plus a display name string. The two are stored
        ''' separately and never checked against each other.
        ''' </summary>
        Private priceCategoryIdField As String
        
        Private priceCategoryNameField As String
        
        Private productCategoryIdField As String
        
        Private productCategoryNameField As String
        
        Private productIdField As String
        
        Private productNameField As String
        
        Private renewalAllowedField As Boolean
        
        Private sellerField As Seller
        
        Private ticketItemStatusField As SalesStatusEnum
        
        Private ticketItemStatusFieldSpecified As Boolean
        
        ''' <summary>
        ''' UnitPrice and Value are independent references. Neither is derived from the other inside
        ''' this class.
        ''' </summary>
        Private unitPriceField As Price
        
        Private validityCategoryIdField As String
        
        Private validityCategoryNameField As String
        
        Private valueField As Value
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Attributes() As Attribute()
            Get
                ' Returns the stored array itself rather than a copy, so a caller that changes
                ' elements of the returned array changes this object's contents too.
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CancellationAllowed() As Boolean
            Get
                Return Me.cancellationAllowedField
            End Get
            Set
                Me.cancellationAllowedField = value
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
        Public Property ConsumerCategoryName() As String
            Get
                Return Me.consumerCategoryNameField
            End Get
            Set
                Me.consumerCategoryNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ContactInfo() As ContactInfo
            Get
                Return Me.contactInfoField
            End Get
            Set
                Me.contactInfoField = value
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
        Public Property ContractorName() As String
            Get
                Return Me.contractorNameField
            End Get
            Set
                Me.contractorNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property IdentificationReplacementList() As IdentificationReplacement()
            Get
                Return Me.identificationReplacementListField
            End Get
            Set
                ' Stores the caller's array reference as given. Later changes to that array are
                ' visible here, and the elements are written in array order.
                Me.identificationReplacementListField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IdentificationStatus() As IdentificationStatusEnum
            Get
                Return Me.identificationStatusField
            End Get
            Set
                Me.identificationStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Identifications() As Identification()
            Get
                ' Identifications is written as a wrapper element whose items use the catalog
                ' namespace rather than this class's namespace, as set by the XmlArrayItem
                ' attribute above.
                Return Me.identificationsField
            End Get
            Set
                Me.identificationsField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsAddOn() As Boolean
            Get
                Return Me.isAddOnField
            End Get
            Set
                Me.isAddOnField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IsAddOnSpecified() As Boolean
            Get
                Return Me.isAddOnFieldSpecified
            End Get
            Set
                Me.isAddOnFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsDepotTicket() As Boolean
            Get
                Return Me.isDepotTicketField
            End Get
            Set
                Me.isDepotTicketField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IsDepotTicketSpecified() As Boolean
            Get
                Return Me.isDepotTicketFieldSpecified
            End Get
            Set
                Me.isDepotTicketFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IsPackageItem() As Boolean
            Get
                Return Me.isPackageItemField
            End Get
            Set
                Me.isPackageItemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IsPackageItemSpecified() As Boolean
            Get
                Return Me.isPackageItemFieldSpecified
            End Get
            Set
                Me.isPackageItemFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NextTicketItemId() As String
            Get
                Return Me.nextTicketItemIdField
            End Get
            Set
                Me.nextTicketItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderContact() As ContactInfo
            Get
                Return Me.orderContactField
            End Get
            Set
                Me.orderContactField = value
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
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderIsCreatedAsReservation() As Boolean
            Get
                Return Me.orderIsCreatedAsReservationField
            End Get
            Set
                Me.orderIsCreatedAsReservationField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OrderIsCreatedAsReservationSpecified() As Boolean
            Get
                Return Me.orderIsCreatedAsReservationFieldSpecified
            End Get
            Set
                ' As with the other flags, setting OrderIsCreatedAsReservation alone does not send
                ' it. This flag must also be True.
                Me.orderIsCreatedAsReservationFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property OrderItemAttributes() As Attribute()
            Get
                Return Me.orderItemAttributesField
            End Get
            Set
                Me.orderItemAttributesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderItemContact() As ContactInfo
            Get
                Return Me.orderItemContactField
            End Get
            Set
                Me.orderItemContactField = value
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
        Public Property OrderItemType() As OrderTypeEnum
            Get
                Return Me.orderItemTypeField
            End Get
            Set
                Me.orderItemTypeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property OrderStateHistories() As OrderStateHistory()
            Get
                Return Me.orderStateHistoriesField
            End Get
            Set
                ' A Nothing history array drops the OrderStateHistories element entirely. Readers
                ' should expect Nothing as well as an empty array.
                Me.orderStateHistoriesField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderStatus() As SalesStatusEnum
            Get
                Return Me.orderStatusField
            End Get
            Set
                Me.orderStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OriginalTicketItemId() As String
            Get
                Return Me.originalTicketItemIdField
            End Get
            Set
                Me.originalTicketItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PendingInfo() As String
            Get
                Return Me.pendingInfoField
            End Get
            Set
                Me.pendingInfoField = value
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
        Public Property PermissionStartDate() As Date
            Get
                Return Me.permissionStartDateField
            End Get
            Set
                Me.permissionStartDateField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PermissionStatus() As PermissionStatusEnum
            Get
                Return Me.permissionStatusField
            End Get
            Set
                Me.permissionStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PermissionType() As PermissionTypeEnum
            Get
                Return Me.permissionTypeField
            End Get
            Set
                Me.permissionTypeField = value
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
        
        '''<remarks/>
        Public Property PriceCategoryName() As String
            Get
                Return Me.priceCategoryNameField
            End Get
            Set
                Me.priceCategoryNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductCategoryId() As String
            Get
                Return Me.productCategoryIdField
            End Get
            Set
                Me.productCategoryIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ProductCategoryName() As String
            Get
                Return Me.productCategoryNameField
            End Get
            Set
                Me.productCategoryNameField = value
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
        Public Property ProductName() As String
            Get
                Return Me.productNameField
            End Get
            Set
                Me.productNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RenewalAllowed() As Boolean
            Get
                Return Me.renewalAllowedField
            End Get
            Set
                Me.renewalAllowedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Seller() As Seller
            Get
                Return Me.sellerField
            End Get
            Set
                Me.sellerField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TicketItemStatus() As SalesStatusEnum
            Get
                Return Me.ticketItemStatusField
            End Get
            Set
                Me.ticketItemStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TicketItemStatusSpecified() As Boolean
            Get
                Return Me.ticketItemStatusFieldSpecified
            End Get
            Set
                ' Set this to True whenever TicketItemStatus carries a real value. Otherwise the
                ' status is silently left out of the serialized item.
                Me.ticketItemStatusFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UnitPrice() As Price
            Get
                Return Me.unitPriceField
            End Get
            Set
                Me.unitPriceField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValidityCategoryId() As String
            Get
                Return Me.validityCategoryIdField
            End Get
            Set
                Me.validityCategoryIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ValidityCategoryName() As String
            Get
                Return Me.validityCategoryNameField
            End Get
            Set
                Me.validityCategoryNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Value() As Value
            Get
                Return Me.valueField
            End Get
            Set
                ' Here too, lowercase value is the setter's parameter and not the Value type, so
                ' the field receives the incoming object.
                Me.valueField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class ContactInfo
        
        ''' <summary>
        ''' Three optional strings identifying a contact, each omitted when Nothing. The same shape
        ''' is reused for the item's, order's and order item's contacts in TicketItemDetails.
        ''' </summary>
        Private contactIdField As String
        
        Private firstNameField As String
        
        Private lastNameField As String
        
        '''<remarks/>
        Public Property ContactId() As String
            Get
                Return Me.contactIdField
            End Get
            Set
                ' ContactId is not derived from the name fields. Setting FirstName or LastName
                ' leaves it unchanged, and it is sent as given.
                Me.contactIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FirstName() As String
            Get
                Return Me.firstNameField
            End Get
            Set
                Me.firstNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LastName() As String
            Get
                Return Me.lastNameField
            End Get
            Set
                Me.lastNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class IdentificationReplacement
        
        ''' <summary>
        ''' One entry in an item's replacement list. Old and new identifications are held by
        ''' reference, and the status and date record what happened to the swap.
        ''' </summary>
        Private oldIdentificationField As Identification
        
        Private newIdentificationField As Identification
        
        ''' <summary>
        ''' Status and ReplacementDate have no Specified flags, so both are always written. An entry
        ''' built without them sends the enumeration's zero value and DateTime.MinValue.
        ''' </summary>
        Private statusField As IdentificationReplacementStatus
        
        Private replacementDateField As DateTime
        
        '''<remarks/>
        Public Property OldIdentification() As Identification
            Get
                Return Me.oldIdentificationField
            End Get
            Set
                Me.oldIdentificationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property NewIdentification() As Identification
            Get
                Return Me.newIdentificationField
            End Get
            Set
                Me.newIdentificationField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Status() As IdentificationReplacementStatus
            Get
                Return Me.statusField
            End Get
            Set
                Me.statusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ReplacementDate() As DateTime
            Get
                Return Me.replacementDateField
            End Get
            Set
                Me.replacementDateField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class OrderStateHistory
        
        ''' <summary>
        ''' Records one change as a FieldName and FieldValue pair, both strings. A value of any kind
        ''' arrives as text, and callers must parse it themselves based on FieldName.
        ''' </summary>
        Private fieldNameField As String
        
        Private fieldValueField As String
        
        ''' <summary>
        ''' ChangedAt is always written. Entries created in code without it set carry
        ''' DateTime.MinValue.
        ''' </summary>
        Private changedAtField As Date
        
        Private changedByOrganizationShortNameField As String
        
        ''' <summary>
        ''' The property is used by exactly this name, and it also becomes the element name, so the
        ''' spelling must stay as it is to keep matching the messages.
        ''' </summary>
        Private changedByOrganizatioExternalIdField As String
        
        Private changedByUserNameField As String
        
        Private changedByPointOfSaleNameField As String
        
        '''<remarks/>
        Public Property FieldName() As String
            Get
                Return Me.fieldNameField
            End Get
            Set
                Me.fieldNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FieldValue() As String
            Get
                Return Me.fieldValueField
            End Get
            Set
                Me.fieldValueField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChangedAt() As Date
            Get
                Return Me.changedAtField
            End Get
            Set
                Me.changedAtField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChangedByOrganizationShortName() As String
            Get
                Return Me.changedByOrganizationShortNameField
            End Get
            Set
                Me.changedByOrganizationShortNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChangedByOrganizatioExternalId() As String
            Get
                Return Me.changedByOrganizatioExternalIdField
            End Get
            Set
                Me.changedByOrganizatioExternalIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChangedByUserName() As String
            Get
                Return Me.changedByUserNameField
            End Get
            Set
                Me.changedByUserNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChangedByPointOfSaleName() As String
            Get
                Return Me.changedByPointOfSaleNameField
            End Get
            Set
                Me.changedByPointOfSaleNameField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class Seller
        
        ''' <summary>
        ''' Describes who sold an item: sales channel short name and external id, user, point of
        ''' sale and its type. All five are strings, omitted when Nothing, and none is checked
        ''' against the others.
        ''' </summary>
        Private saleschannelShortNameField As String
        
        Private saleschannelExternalIdField As String
        
        Private userNameField As String
        
        Private pointOfSaleNameField As String
        
        Private posTypeField As String
        
        '''<remarks/>
        Public Property SaleschannelShortName() As String
            Get
                Return Me.saleschannelShortNameField
            End Get
            Set
                Me.saleschannelShortNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property SaleschannelExternalId() As String
            Get
                Return Me.saleschannelExternalIdField
            End Get
            Set
                Me.saleschannelExternalIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property UserName() As String
            Get
                Return Me.userNameField
            End Get
            Set
                Me.userNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PointOfSaleName() As String
            Get
                Return Me.pointOfSaleNameField
            End Get
            Set
                Me.pointOfSaleNameField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PosType() As String
            Get
                Return Me.posTypeField
            End Get
            Set
                Me.posTypeField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class TicketItemSearchResult
        
        ''' <summary>
        ''' A lighter form of TicketItemDetails returned per hit from a search. It keeps the status,
        ''' identification, permission and contact members but leaves out catalog names, pricing and
        ''' seller.
        ''' </summary>
        Private attributesField() As Attribute
        
        Private contactInfoField As ContactInfo
        
        Private contractorIdField As String
        
        Private orderIdField As String
        
        Private orderStatusField As SalesStatusEnum
        
        Private originalTicketItemIdField As String
        
        Private idField As String
        
        Private identificationReplacementListField() As IdentificationReplacement
        
        Private identificationStatusField As IdentificationStatusEnum
        
        Private identificationsField() As Identification
        
        Private permissionIdField As String
        
        Private permissionSerialNumberField As String
        
        Private permissionStartDateField As Date
        
        ''' <summary>
        ''' This is the flagged form of PermissionStartDate. For example, a hit read without a start
        ''' date has PermissionStartDateSpecified False and PermissionStartDate equal to
        ''' DateTime.MinValue, so the flag must be checked before showing the date.
        ''' </summary>
        Private permissionStartDateFieldSpecified As Boolean
        
        Private permissionStatusField As PermissionStatusEnum
        
        Private pendingInfoField As String
        
        Private renewalAllowedField As Boolean
        
        ''' <summary>
        ''' Both permission flags are always written, as in TicketItemDetails, so False may simply
        ''' mean the value was never set.
        ''' </summary>
        Private cancellationAllowedField As Boolean
        
        Private ticketItemStatusField As SalesStatusEnum
        
        ''' <summary>
        ''' TicketItemStatus is optional, but OrderStatus in this class has no flag and is always
        ''' present.
        ''' </summary>
        Private ticketItemStatusFieldSpecified As Boolean
        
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
        
        '''<remarks/>
        Public Property ContactInfo() As ContactInfo
            Get
                Return Me.contactInfoField
            End Get
            Set
                Me.contactInfoField = value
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
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderStatus() As SalesStatusEnum
            Get
                Return Me.orderStatusField
            End Get
            Set
                Me.orderStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OriginalTicketItemId() As String
            Get
                Return Me.originalTicketItemIdField
            End Get
            Set
                Me.originalTicketItemIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property IdentificationReplacementList() As IdentificationReplacement()
            Get
                Return Me.identificationReplacementListField
            End Get
            Set
                Me.identificationReplacementListField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property IdentificationStatus() As IdentificationStatusEnum
            Get
                Return Me.identificationStatusField
            End Get
            Set
                Me.identificationStatusField = value
            End Set
        End Property
        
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
        Public Property PermissionStartDate() As Date
            Get
                Return Me.permissionStartDateField
            End Get
            Set
                Me.permissionStartDateField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PermissionStartDateSpecified() As Boolean
            Get
                Return Me.permissionStartDateFieldSpecified
            End Get
            Set
                ' Setting PermissionStartDate here without also setting this flag to True keeps
                ' the date out of the serialized result.
                Me.permissionStartDateFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PermissionStatus() As PermissionStatusEnum
            Get
                Return Me.permissionStatusField
            End Get
            Set
                Me.permissionStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PendingInfo() As String
            Get
                Return Me.pendingInfoField
            End Get
            Set
                Me.pendingInfoField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property RenewalAllowed() As Boolean
            Get
                Return Me.renewalAllowedField
            End Get
            Set
                Me.renewalAllowedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CancellationAllowed() As Boolean
            Get
                Return Me.cancellationAllowedField
            End Get
            Set
                Me.cancellationAllowedField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property TicketItemStatus() As SalesStatusEnum
            Get
                Return Me.ticketItemStatusField
            End Get
            Set
                Me.ticketItemStatusField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TicketItemStatusSpecified() As Boolean
            Get
                Return Me.ticketItemStatusFieldSpecified
            End Get
            Set
                Me.ticketItemStatusFieldSpecified = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class TicketItemStatusChangeInfo
        
        ''' <summary>
        ''' Reports a status change for one ticket item, linked by TicketItemId, ExternalResNr and
        ''' OrderId strings. ChangedAt is the only value-type member, and it is optional.
        ''' </summary>
        Private ticketItemIdField As String
        
        Private externalResNrField As String
        
        Private changedAtField As Date
        
        ''' <summary>
        ''' When this flag is False, ChangedAt holds DateTime.MinValue and the message carried no
        ''' change time.
        ''' </summary>
        Private changedAtFieldSpecified As Boolean
        
        Private orderIdField As String
        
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
        Public Property ExternalResNr() As String
            Get
                Return Me.externalResNrField
            End Get
            Set
                Me.externalResNrField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property ChangedAt() As Date
            Get
                Return Me.changedAtField
            End Get
            Set
                Me.changedAtField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ChangedAtSpecified() As Boolean
            Get
                Return Me.changedAtFieldSpecified
            End Get
            Set
                Me.changedAtFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property OrderId() As String
            Get
                Return Me.orderIdField
            End Get
            Set
                Me.orderIdField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Class PagedResult
        
        ''' <summary>
        ''' Paging metadata for a result set. HasMore is always written, and BlockSize and FirstRow
        ''' are written only when their flags are True.
        ''' </summary>
        Private hasMoreField As Boolean
        
        Private blockSizeField As Integer
        
        ''' <summary>
        ''' If BlockSizeSpecified is False after a read, BlockSize is 0, the Integer default, and
        ''' not a size supplied by the message.
        ''' </summary>
        Private blockSizeFieldSpecified As Boolean
        
        Private firstRowField As Integer
        
        ''' <summary>
        ''' FirstRow behaves the same way. A FirstRow of 0 with FirstRowSpecified True is an
        ''' explicit value, while the same 0 with the flag False only means the element was absent.
        ''' </summary>
        Private firstRowFieldSpecified As Boolean
        
        '''<remarks/>
        Public Property HasMore() As Boolean
            Get
                Return Me.hasMoreField
            End Get
            Set
                Me.hasMoreField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property BlockSize() As Integer
            Get
                Return Me.blockSizeField
            End Get
            Set
                Me.blockSizeField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BlockSizeSpecified() As Boolean
            Get
                Return Me.blockSizeFieldSpecified
            End Get
            Set
                Me.blockSizeFieldSpecified = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property FirstRow() As Integer
            Get
                Return Me.firstRowField
            End Get
            Set
                ' Nothing limits FirstRow or BlockSize here, so negative numbers are stored and
                ' sent unchanged if assigned.
                Me.firstRowField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FirstRowSpecified() As Boolean
            Get
                Return Me.firstRowFieldSpecified
            End Get
            Set
                Me.firstRowFieldSpecified = value
            End Set
        End Property
    End Class
    
End Namespace
