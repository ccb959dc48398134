' Defines the order data exchanged with a sales web service and converted to and from XML by the
' .NET XmlSerializer. An OrderInfo holds OrderItemInfo lines. A line may really be a
' TicketOrderItemInfo, which holds per-ticket TicketItemInfo entries, or a PackageOrderItemInfo,
' which nests further lines. Paging, sorting and identification-search types describe list
' queries. The classes contain only fields behind get/set properties and run no logic. Attributes
' alone set the XML namespaces, the array item rules and which derived types the serializer
' accepts. For an optional value-typed member, the caller must set both the value and its matching
' XxxSpecified flag.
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
    ''' One ticket entry inside TicketOrderItemInfo.TicketItemInfos. DebuggerStepThrough makes the
    ''' debugger step over its accessors. Serializable also allows runtime serialization besides
    ''' XML.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class TicketItemInfo
        
        Private idField As String
        
        ''' <summary>
        ''' The array items are written in the catalog-data namespace set at the property. The
        ''' containing element stays in the sales-data namespace of the class.
        ''' </summary>
        Private identificationsField() As Identification
        
        ''' <summary>
        ''' This Boolean has no Specified flag, so it is always written, and it is written as False
        ''' when never set.
        ''' </summary>
        Private isBookingWithoutIdentificationField As Boolean
        
        Private permissionIdField As String
        
        Private permissionSerialNumberField As String
        
        Private contactInfoField As ContactInfo
        
        ''' <summary>
        ''' An enum can never be Nothing. Whether this status is sent depends entirely on the flag
        ''' in the next field.
        ''' </summary>
        Private permissionStatusField As PermissionStatusEnum
        
        ''' <summary>
        ''' XmlSerializer writes PermissionStatus only while this is True and sets it to True when
        ''' it reads the element. For example, setting PermissionStatus but leaving this False drops
        ''' the element from the output.
        ''' </summary>
        Private permissionStatusFieldSpecified As Boolean
        
        Private salesStatusField As SalesStatusEnum
        
        Private salesStatusFieldSpecified As Boolean
        
        Private identificationStatusField As IdentificationStatusEnum
        
        Private identificationStatusFieldSpecified As Boolean
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' IsNullable false means a Nothing entry in the array produces no item element and no
        ''' xsi:nil marker. A Nothing array leaves the wrapper element out entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Identifications() As Identification()
            Get
                Return Me.identificationsField
            End Get
            Set
                Me.identificationsField = value
            End Set
        End Property
        
        Public Property IsBookingWithoutIdentification() As Boolean
            Get
                Return Me.isBookingWithoutIdentificationField
            End Get
            Set
                Me.isBookingWithoutIdentificationField = value
            End Set
        End Property
        
        Public Property PermissionId() As String
            Get
                Return Me.permissionIdField
            End Get
            Set
                Me.permissionIdField = value
            End Set
        End Property
        
        Public Property PermissionSerialNumber() As String
            Get
                Return Me.permissionSerialNumberField
            End Get
            Set
                Me.permissionSerialNumberField = value
            End Set
        End Property
        
        Public Property ContactInfo() As ContactInfo
            Get
                Return Me.contactInfoField
            End Get
            Set
                Me.contactInfoField = value
            End Set
        End Property
        
        Public Property PermissionStatus() As PermissionStatusEnum
            Get
                Return Me.permissionStatusField
            End Get
            Set
                Me.permissionStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer still finds it by its
        ''' name, PermissionStatus plus "Specified".
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PermissionStatusSpecified() As Boolean
            Get
                Return Me.permissionStatusFieldSpecified
            End Get
            Set
                Me.permissionStatusFieldSpecified = value
            End Set
        End Property
        
        Public Property SalesStatus() As SalesStatusEnum
            Get
                Return Me.salesStatusField
            End Get
            Set
                Me.salesStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same pairing as PermissionStatusSpecified. Leave it False to send a ticket entry with no
        ''' sales status.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SalesStatusSpecified() As Boolean
            Get
                Return Me.salesStatusFieldSpecified
            End Get
            Set
                Me.salesStatusFieldSpecified = value
            End Set
        End Property
        
        Public Property IdentificationStatus() As IdentificationStatusEnum
            Get
                Return Me.identificationStatusField
            End Get
            Set
                Me.identificationStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Controls whether IdentificationStatus is written, and it is set to True on read when
        ''' that element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property IdentificationStatusSpecified() As Boolean
            Get
                Return Me.identificationStatusFieldSpecified
            End Get
            Set
                Me.identificationStatusFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Used twice by OrderItemInfo, once for the consumer category and once for the price category.
    ''' Because both members are strings, a Nothing value simply omits its element.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class CategoryInfo
        
        Private categoryIdField As String
        
        Private categoryNameField As String
        
        Public Property CategoryId() As String
            Get
                Return Me.categoryIdField
            End Get
            Set
                Me.categoryIdField = value
            End Set
        End Property
        
        Public Property CategoryName() As String
            Get
                Return Me.categoryNameField
            End Get
            Set
                Me.categoryNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Referenced from OrderItemInfo.ProductInfo. A Nothing reference there omits the whole product
    ''' element.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class ProductInfo
        
        Private productIdField As String
        
        Private productNameField As String
        
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
            End Set
        End Property
        
        Public Property ProductName() As String
            Get
                Return Me.productNameField
            End Get
            Set
                Me.productNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Base type for every order line. The XmlInclude entries let the serializer accept the two
    ''' derived types wherever an OrderItemInfo is declared. For example, a TicketOrderItemInfo
    ''' placed in OrderInfo.OrderItemInfos is written with an xsi:type naming the derived class. A
    ''' derived type that is not listed makes the serializer throw InvalidOperationException.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketOrderItemInfo)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PackageOrderItemInfo)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class OrderItemInfo
        
        Private idField As String
        
        Private productInfoField As ProductInfo
        
        Private contactInfoField As ContactInfo
        
        ''' <summary>
        ''' UnitPrice and LinePrice are separate fields. Nothing here derives one from the other or
        ''' from Quantity, so the caller must keep them consistent.
        ''' </summary>
        Private unitPriceField As Price
        
        ''' <summary>
        ''' Unsigned 64-bit, so negative quantities cannot be represented. There is no Specified
        ''' flag, so a never-set quantity is sent as 0.
        ''' </summary>
        Private quantityField As ULong
        
        Private consumerCategoryInfoField As CategoryInfo
        
        Private priceCategoryInfoField As CategoryInfo
        
        ''' <summary>
        ''' Lines can nest lines of the same type. The serializer walks the tree recursively, and
        ''' each nested element may again be a derived item type.
        ''' </summary>
        Private orderItemInfosField() As OrderItemInfo
        
        Private salesStatusField As SalesStatusEnum
        
        ''' <summary>
        ''' Pairs with SalesStatus as described for TicketItemInfo. A freshly created line sends no
        ''' sales status until this is set.
        ''' </summary>
        Private salesStatusFieldSpecified As Boolean
        
        Private orderTypeField As OrderTypeEnum
        
        ''' <summary>
        ''' Controls whether OrderType is written. Deserialization sets it to True only when the
        ''' element was present.
        ''' </summary>
        Private orderTypeFieldSpecified As Boolean
        
        Private linePriceField As Price
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property ProductInfo() As ProductInfo
            Get
                Return Me.productInfoField
            End Get
            Set
                Me.productInfoField = value
            End Set
        End Property
        
        Public Property ContactInfo() As ContactInfo
            Get
                Return Me.contactInfoField
            End Get
            Set
                Me.contactInfoField = value
            End Set
        End Property
        
        Public Property UnitPrice() As Price
            Get
                Return Me.unitPriceField
            End Get
            Set
                Me.unitPriceField = value
            End Set
        End Property
        
        Public Property Quantity() As ULong
            Get
                Return Me.quantityField
            End Get
            Set
                Me.quantityField = value
            End Set
        End Property
        
        Public Property ConsumerCategoryInfo() As CategoryInfo
            Get
                Return Me.consumerCategoryInfoField
            End Get
            Set
                Me.consumerCategoryInfoField = value
            End Set
        End Property
        
        Public Property PriceCategoryInfo() As CategoryInfo
            Get
                Return Me.priceCategoryInfoField
            End Get
            Set
                Me.priceCategoryInfoField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Entries that are Nothing are skipped rather than written as nil. A Nothing or empty
        ''' array leaves no item elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property OrderItemInfos() As OrderItemInfo()
            Get
                Return Me.orderItemInfosField
            End Get
            Set
                Me.orderItemInfosField = value
            End Set
        End Property
        
        Public Property SalesStatus() As SalesStatusEnum
            Get
                Return Me.salesStatusField
            End Get
            Set
                Me.salesStatusField = value
            End Set
        End Property
        
        ''' <summary>
        ''' When False, the line's SalesStatus is neither written nor trusted after reading.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SalesStatusSpecified() As Boolean
            Get
                Return Me.salesStatusFieldSpecified
            End Get
            Set
                Me.salesStatusFieldSpecified = value
            End Set
        End Property
        
        Public Property OrderType() As OrderTypeEnum
            Get
                Return Me.orderTypeField
            End Get
            Set
                Me.orderTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Check this before reading OrderType on a received line. When it is False, OrderType
        ''' holds only the enum's default value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property OrderTypeSpecified() As Boolean
            Get
                Return Me.orderTypeFieldSpecified
            End Get
            Set
                Me.orderTypeFieldSpecified = value
            End Set
        End Property
        
        Public Property LinePrice() As Price
            Get
                Return Me.linePriceField
            End Get
            Set
                Me.linePriceField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Order line for tickets. It adds validity, value and permission data to the inherited line
    ''' members, plus the per-ticket entries. It is written with xsi:type because OrderItemInfo
    ''' includes it.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class TicketOrderItemInfo
        Inherits OrderItemInfo
        
        ''' <summary>
        ''' A Date cannot be Nothing, so an unset ValidFrom holds Date.MinValue. It is sent only
        ''' when the flag below is True.
        ''' </summary>
        Private validFromField As Date
        
        Private validFromFieldSpecified As Boolean
        
        ''' <summary>
        ''' Always written, with no flag, so False goes out when never set.
        ''' </summary>
        Private isDepotTicketField As Boolean
        
        ''' <summary>
        ''' The field and property share the type name Value. VB resolves the type in declarations
        ''' and the member through Me.
        ''' </summary>
        Private valueField As Value
        
        Private permissionTypeField As PermissionTypeEnum
        
        Private permissionTypeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Holds one TicketItemInfo per ticket entry. Its length is not tied to the inherited
        ''' Quantity anywhere in this code.
        ''' </summary>
        Private ticketItemInfosField() As TicketItemInfo
        
        Public Property ValidFrom() As Date
            Get
                Return Me.validFromField
            End Get
            Set
                Me.validFromField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set this to True together with ValidFrom. Otherwise the validity date is silently left
        ''' out of the message.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValidFromSpecified() As Boolean
            Get
                Return Me.validFromFieldSpecified
            End Get
            Set
                Me.validFromFieldSpecified = value
            End Set
        End Property
        
        Public Property IsDepotTicket() As Boolean
            Get
                Return Me.isDepotTicketField
            End Get
            Set
                Me.isDepotTicketField = value
            End Set
        End Property
        
        Public Property Value() As Value
            Get
                Return Me.valueField
            End Get
            Set
                ' VB names are case-insensitive, so inside this setter "value" is the implicit
                ' setter parameter. The parameter shadows both the property and the type named
                ' Value.
                Me.valueField = value
            End Set
        End Property
        
        Public Property PermissionType() As PermissionTypeEnum
            Get
                Return Me.permissionTypeField
            End Get
            Set
                Me.permissionTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Gates PermissionType the same way as the other Specified flags, and is set to True on
        ''' read when the element exists.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property PermissionTypeSpecified() As Boolean
            Get
                Return Me.permissionTypeFieldSpecified
            End Get
            Set
                Me.permissionTypeFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each array entry becomes a TicketItemInfo item element. Nothing entries are dropped
        ''' instead of written as nil.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property TicketItemInfos() As TicketItemInfo()
            Get
                Return Me.ticketItemInfosField
            End Get
            Set
                Me.ticketItemInfosField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Order line whose sub-lines live in PackageOrderSubItems. It still inherits OrderItemInfos,
    ''' and this code does not relate the two arrays to each other.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class PackageOrderItemInfo
        Inherits OrderItemInfo
        
        ''' <summary>
        ''' Typed as the base class, so the included ticket and package types can appear here and
        ''' nest to any depth.
        ''' </summary>
        Private packageOrderSubItemsField() As OrderItemInfo
        
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property PackageOrderSubItems() As OrderItemInfo()
            Get
                Return Me.packageOrderSubItemsField
            End Get
            Set
                Me.packageOrderSubItemsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Top-level order record. Its OrderItemInfos array is the entry point into the line-item tree.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesdata")>  _
    Public Class OrderInfo
        
        Private idField As String
        
        ''' <summary>
        ''' Unlike SystemDate, this has no Specified flag. It is always written, so an unset order
        ''' sends Date.MinValue.
        ''' </summary>
        Private dateField As Date
        
        Private systemDateField As Date
        
        ''' <summary>
        ''' SystemDate is written only while this is True. After a read, a False value means the
        ''' message carried no system date.
        ''' </summary>
        Private systemDateFieldSpecified As Boolean
        
        Private contactInfoField As ContactInfo
        
        ''' <summary>
        ''' The total is stored as given. It is not summed from the line prices of OrderItemInfos in
        ''' this code.
        ''' </summary>
        Private totalPriceField As Price
        
        Private paymentTransactionCodeField As String
        
        Private voucherNumberField As String
        
        Private confirmationNumberField As String
        
        ''' <summary>
        ''' Elements may be base lines or the included ticket and package lines. Read each element's
        ''' runtime type to tell them apart.
        ''' </summary>
        Private orderItemInfosField() As OrderItemInfo
        
        Private deliveryModeField As DeliveryModeEnum
        
        Private deliveryModeFieldSpecified As Boolean
        
        Private sellerField As Seller
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Brackets are needed because Date is a VB keyword. The XML element name is still Date.
        ''' </summary>
        Public Property [Date]() As Date
            Get
                Return Me.dateField
            End Get
            Set
                Me.dateField = value
            End Set
        End Property
        
        Public Property SystemDate() As Date
            Get
                Return Me.systemDateField
            End Get
            Set
                Me.systemDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Ignored as an element itself. It only tells the serializer whether SystemDate is
        ''' present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SystemDateSpecified() As Boolean
            Get
                Return Me.systemDateFieldSpecified
            End Get
            Set
                Me.systemDateFieldSpecified = value
            End Set
        End Property
        
        Public Property ContactInfo() As ContactInfo
            Get
                Return Me.contactInfoField
            End Get
            Set
                Me.contactInfoField = value
            End Set
        End Property
        
        Public Property TotalPrice() As Price
            Get
                Return Me.totalPriceField
            End Get
            Set
                Me.totalPriceField = value
            End Set
        End Property
        
        Public Property PaymentTransactionCode() As String
            Get
                Return Me.paymentTransactionCodeField
            End Get
            Set
                Me.paymentTransactionCodeField = value
            End Set
        End Property
        
        Public Property VoucherNumber() As String
            Get
                Return Me.voucherNumberField
            End Get
            Set
                Me.voucherNumberField = value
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
        
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property OrderItemInfos() As OrderItemInfo()
            Get
                Return Me.orderItemInfosField
            End Get
            Set
                Me.orderItemInfosField = value
            End Set
        End Property
        
        Public Property DeliveryMode() As DeliveryModeEnum
            Get
                Return Me.deliveryModeField
            End Get
            Set
                Me.deliveryModeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Gates DeliveryMode, and is set to True on read when the element is present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DeliveryModeSpecified() As Boolean
            Get
                Return Me.deliveryModeFieldSpecified
            End Get
            Set
                Me.deliveryModeFieldSpecified = value
            End Set
        End Property
        
        Public Property Seller() As Seller
            Get
                Return Me.sellerField
            End Get
            Set
                Me.sellerField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Paging details returned with a result, placed in the common-data namespace. TotalRows is
    ''' always present, while BlockSize and FirstRow may be missing, as their flags show.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Class PagingResult
        
        ''' <summary>
        ''' There is no Specified flag, so this is always written and read as 0 when the element is
        ''' absent.
        ''' </summary>
        Private totalRowsField As Integer
        
        Private blockSizeField As Integer
        
        ''' <summary>
        ''' Unlike in PagingRequest, BlockSize and FirstRow here are optional. Check both flags
        ''' before using either value.
        ''' </summary>
        Private blockSizeFieldSpecified As Boolean
        
        Private firstRowField As Integer
        
        Private firstRowFieldSpecified As Boolean
        
        Public Property TotalRows() As Integer
            Get
                Return Me.totalRowsField
            End Get
            Set
                Me.totalRowsField = value
            End Set
        End Property
        
        Public Property BlockSize() As Integer
            Get
                Return Me.blockSizeField
            End Get
            Set
                Me.blockSizeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property BlockSizeSpecified() As Boolean
            Get
                Return Me.blockSizeFieldSpecified
            End Get
            Set
                Me.blockSizeFieldSpecified = value
            End Set
        End Property
        
        Public Property FirstRow() As Integer
            Get
                Return Me.firstRowField
            End Get
            Set
                Me.firstRowField = value
            End Set
        End Property
        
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
    
    ''' <summary>
    ''' A sort key plus an optional direction, used by OrderPagingRequest.SortOrder.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class OrderSortOrder
        
        ''' <summary>
        ''' There is no flag, so the attribute is always sent, including its default value when
        ''' never set.
        ''' </summary>
        Private sortOrderAttributeField As OrderSortOrderAttributeEnum
        
        Private ascendingField As Boolean
        
        ''' <summary>
        ''' While this is False, no Ascending element is sent, even if Ascending was set to True.
        ''' </summary>
        Private ascendingFieldSpecified As Boolean
        
        Public Property SortOrderAttribute() As OrderSortOrderAttributeEnum
            Get
                Return Me.sortOrderAttributeField
            End Get
            Set
                Me.sortOrderAttributeField = value
            End Set
        End Property
        
        Public Property Ascending() As Boolean
            Get
                Return Me.ascendingField
            End Get
            Set
                Me.ascendingField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AscendingSpecified() As Boolean
            Get
                Return Me.ascendingFieldSpecified
            End Get
            Set
                Me.ascendingFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Base paging request. The XmlInclude lets an OrderPagingRequest be written where a
    ''' PagingRequest is declared.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrderPagingRequest)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata")>  _
    Public Class PagingRequest
        
        ''' <summary>
        ''' Both request fields lack Specified flags, so they are always sent. A request built
        ''' without setting them sends 0 for each.
        ''' </summary>
        Private blockSizeField As Integer
        
        Private firstRowField As Integer
        
        Public Property BlockSize() As Integer
            Get
                Return Me.blockSizeField
            End Get
            Set
                Me.blockSizeField = value
            End Set
        End Property
        
        Public Property FirstRow() As Integer
            Get
                Return Me.firstRowField
            End Get
            Set
                Me.firstRowField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Adds an optional sort order to the inherited block size and first row. A Nothing SortOrder
    ''' omits the sort element.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class OrderPagingRequest
        Inherits PagingRequest
        
        Private sortOrderField As OrderSortOrder
        
        Public Property SortOrder() As OrderSortOrder
            Get
                Return Me.sortOrderField
            End Get
            Set
                Me.sortOrderField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Base type for identification searches. The four XmlInclude entries let any of the derived
    ''' criteria travel where this type is declared, each tagged with xsi:type.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LicensePlateIdentificationSearchCriteria)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BarcodeIdentificationSearchCriteria)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GenericIdentificationSearchCriteria)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DataCarrierDescriptorSearchCriteria)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class IdentificationSearchCriteria
        
        ''' <summary>
        ''' Shared by all derived criteria. Being a string, it is omitted when Nothing.
        ''' </summary>
        Private allIdentificatorsField As String
        
        Public Property AllIdentificators() As String
            Get
                Return Me.allIdentificatorsField
            End Get
            Set
                Me.allIdentificatorsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Search by licence plate, adding country, province, licence type and vehicle to the shared
    ''' criterion.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class LicensePlateIdentificationSearchCriteria
        Inherits IdentificationSearchCriteria
        
        ''' <summary>
        ''' The country enum is optional through the flag below. Province, licence type and vehicle
        ''' are strings and are omitted simply when Nothing.
        ''' </summary>
        Private countryField As CountryCodeEnum
        
        Private countryFieldSpecified As Boolean
        
        Private provinceField As String
        
        Private licenseTypeField As String
        
        Private vehicleField As String
        
        Public Property Country() As CountryCodeEnum
            Get
                Return Me.countryField
            End Get
            Set
                Me.countryField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be True for Country to be written. After a read it shows whether a country came in.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountrySpecified() As Boolean
            Get
                Return Me.countryFieldSpecified
            End Get
            Set
                Me.countryFieldSpecified = value
            End Set
        End Property
        
        Public Property Province() As String
            Get
                Return Me.provinceField
            End Get
            Set
                Me.provinceField = value
            End Set
        End Property
        
        Public Property LicenseType() As String
            Get
                Return Me.licenseTypeField
            End Get
            Set
                Me.licenseTypeField = value
            End Set
        End Property
        
        Public Property Vehicle() As String
            Get
                Return Me.vehicleField
            End Get
            Set
                Me.vehicleField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Search by barcode. It adds only an optional symbology enum.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class BarcodeIdentificationSearchCriteria
        Inherits IdentificationSearchCriteria
        
        Private symbologyField As BarcodeSymbologyEnum
        
        Private symbologyFieldSpecified As Boolean
        
        Public Property Symbology() As BarcodeSymbologyEnum
            Get
                Return Me.symbologyField
            End Get
            Set
                Me.symbologyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Leave this False to send no symbology.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SymbologySpecified() As Boolean
            Get
                Return Me.symbologyFieldSpecified
            End Get
            Set
                Me.symbologyFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Search by free-form type, sub-type and external id. All three are strings, each omitted when
    ''' Nothing.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class GenericIdentificationSearchCriteria
        Inherits IdentificationSearchCriteria
        
        Private typeField As String
        
        Private subTypeField As String
        
        Private externalIdField As String
        
        Public Property Type() As String
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property
        
        Public Property SubType() As String
            Get
                Return Me.subTypeField
            End Get
            Set
                Me.subTypeField = value
            End Set
        End Property
        
        Public Property ExternalId() As String
            Get
                Return Me.externalIdField
            End Get
            Set
                Me.externalIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Search by data carrier, using a chip id and an optional Luhn number.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.7.2612.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/salesmsgs")>  _
    Public Class DataCarrierDescriptorSearchCriteria
        Inherits IdentificationSearchCriteria
        
        Private chipIdField As String
        
        ''' <summary>
        ''' A Short, so values must lie between -32768 and 32767. It is sent only when the flag
        ''' below is True.
        ''' </summary>
        Private luhnNumberField As Short
        
        Private luhnNumberFieldSpecified As Boolean
        
        Public Property ChipId() As String
            Get
                Return Me.chipIdField
            End Get
            Set
                Me.chipIdField = value
            End Set
        End Property
        
        Public Property LuhnNumber() As Short
            Get
                Return Me.luhnNumberField
            End Get
            Set
                Me.luhnNumberField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set this together with LuhnNumber. Otherwise the number is dropped from the request.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property LuhnNumberSpecified() As Boolean
            Get
                Return Me.luhnNumberFieldSpecified
            End Get
            Set
                Me.luhnNumberFieldSpecified = value
            End Set
        End Property
    End Class
    
End Namespace
