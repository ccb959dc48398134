' Defines the XML-serializable data types for sales orders, contractor locations, seasons,
' currencies, consumer categories and time-period expressions carried by a SOAP web service. Each
' class is a set of private fields exposed through pass-through properties with no logic, so all
' behaviour comes from the attributes that steer XmlSerializer. Base classes list their subclasses
' with XmlInclude, so a member typed as the base can carry a derived instance, which is written
' with an xsi:type marker. Optional value-type members are paired with an XmlIgnore'd Specified
' flag: the serializer reads the flag to decide whether to write the element, and sets it when it
' reads one. Orders nest order items, items can nest further items, and the logical time-period
' nodes point to other periods by id string. Option Strict Off allows implicit narrowing
' conversions and late binding anywhere in this file.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Xml.Serialization



''' <summary>
''' The XmlInclude entries let any OrderItem-typed slot (Order.OrderItems, OrderItem.OrderItems,
''' PackageOrderSubItems) hold a TicketOrderItem or PackageOrderItem, written with xsi:type; without
''' them, serializing such an instance throws InvalidOperationException. The class is concrete, so a
''' plain OrderItem is written with no xsi:type. DebuggerStepThrough makes the debugger step over
''' these accessors, and Serializable lets runtime serialization copy the private fields.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketOrderItem)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(PackageOrderItem))>  _
Public Class OrderItem
	
	''' <summary>
	''' Reference-type fields left as Nothing produce no element at all, so an unset Id is dropped
	''' from the XML rather than written as an empty element.
	''' </summary>
	Private idField As String
	
	Private productIdField As String
	
	Private contactField As Contact
	
	''' <summary>
	''' Has no Specified companion, so the quantity is always written and an unset one goes out as
	''' 0. Being unsigned, it rejects negatives: with VB's default overflow checking, assigning -1
	''' through an implicit conversion throws OverflowException.
	''' </summary>
	Private quantityField As ULong
	
	Private unitPriceField As Money
	
	Private consumerCategoryIdField As String
	
	Private priceCategoryIdField As String
	
	''' <summary>
	''' An enum with no Specified flag, so it is always written, even when never assigned.
	''' </summary>
	Private orderTypeField As OrderTypeCode
	
	''' <summary>
	''' Typing the children as OrderItem lets an item contain sub-items to any depth, and the
	''' serializer recurses into each. The structure has to stay a tree: XmlSerializer throws when
	''' it meets a circular reference.
	''' </summary>
	Private orderItemsField() As OrderItem
	
	Private attributesField() As Attribute
	
	Private orderStateHistoriesField() As OrderStateHistory
	
	Public Property Id() As String
		Get
			Return Me.idField
		End Get
		Set
			Me.idField = value
		End Set
	End Property
	
	Public Property ProductId() As String
		Get
			Return Me.productIdField
		End Get
		Set
			Me.productIdField = value
		End Set
	End Property
	
	Public Property Contact() As Contact
		Get
			Return Me.contactField
		End Get
		Set
			Me.contactField = value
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
	
	Public Property UnitPrice() As Money
		Get
			Return Me.unitPriceField
		End Get
		Set
			Me.unitPriceField = value
		End Set
	End Property
	
	Public Property ConsumerCategoryId() As String
		Get
			Return Me.consumerCategoryIdField
		End Get
		Set
			Me.consumerCategoryIdField = value
		End Set
	End Property
	
	Public Property PriceCategoryId() As String
		Get
			Return Me.priceCategoryIdField
		End Get
		Set
			Me.priceCategoryIdField = value
		End Set
	End Property
	
	Public Property OrderType() As OrderTypeCode
		Get
			Return Me.orderTypeField
		End Get
		Set
			Me.orderTypeField = value
		End Set
	End Property
	
	''' <summary>
	''' A Nothing array omits the OrderItems wrapper entirely, while an empty array writes an empty
	''' wrapper. With IsNullable false, the entries are not marked nillable, so no xsi:nil element
	''' is written for them.
	''' </summary>
	<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
	Public Property OrderItems() As OrderItem()
		Get
			Return Me.orderItemsField
		End Get
		Set
			Me.orderItemsField = value
		End Set
	End Property
	
	''' <summary>
	''' The wrapper element stays in this class's namespace, but each entry is read and written in
	''' the common namespace. Changing the Namespace argument stops incoming entries from matching
	''' this property.
	''' </summary>
	<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
	Public Property Attributes() As Attribute()
		Get
			Return Me.attributesField
		End Get
		Set
			Me.attributesField = value
		End Set
	End Property
	
	''' <summary>
	''' Same array rules as OrderItems: Nothing drops the wrapper, and the entries are not nillable.
	''' </summary>
	<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
	Public Property OrderStateHistories() As OrderStateHistory()
		Get
			Return Me.orderStateHistoriesField
		End Get
		Set
			Me.orderStateHistoriesField = value
		End Set
	End Property
End Class

''' <summary>
''' Written after the inherited OrderItem members, and marked with xsi:type wherever it sits in an
''' OrderItem-typed slot, so a reader rebuilds it as a TicketOrderItem instead of the base class.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales")>  _
Public Class TicketOrderItem
	Inherits OrderItem
	
	''' <summary>
	''' Date is a value type and cannot be Nothing, so ValidFromSpecified alone decides whether this
	''' is written. With no DataType set, it goes out as a full xs:dateTime, including the time of
	''' day.
	''' </summary>
	Private validFromField As Date
	
	''' <summary>
	''' Setting ValidFrom does not set this flag, so a caller must set both for the date to appear.
	''' On read, the serializer sets it True only when the element was present; otherwise ValidFrom
	''' keeps Date.MinValue.
	''' </summary>
	Private validFromFieldSpecified As Boolean
	
	''' <summary>
	''' Has no Specified flag, so it is always written, as false when never set.
	''' </summary>
	Private isDepotTicketField As Boolean
	
	Private valueField As Value
	
	Private ticketItemsField() As TicketItem
	
	Public Property ValidFrom() As Date
		Get
			Return Me.validFromField
		End Get
		Set
			Me.validFromField = value
		End Set
	End Property
	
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
			' Inside Set, value names the implicit setter parameter, not the Value property or the
			' Value type. VB is case-insensitive, and the parameter shadows both here.
			Me.valueField = value
		End Set
	End Property
	
	''' <summary>
	''' Holds the ticket's own item list, separate from the inherited OrderItems; each is serialized
	''' under its own wrapper element.
	''' </summary>
	<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
	Public Property TicketItems() As TicketItem()
		Get
			Return Me.ticketItemsField
		End Get
		Set
			Me.ticketItemsField = value
		End Set
	End Property
End Class

''' <summary>
''' Serialized with xsi:type when it sits in a base-typed slot. It adds its sub-item list alongside
''' the inherited OrderItems, and both are written.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales")>  _
Public Class PackageOrderItem
	Inherits OrderItem
	
	''' <summary>
	''' Typed as the base OrderItem, so through the base class's XmlInclude a package can contain
	''' ticket items or further packages, nested to any depth.
	''' </summary>
	Private packageOrderSubItemsField() As OrderItem
	
	<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
	Public Property PackageOrderSubItems() As OrderItem()
		Get
			Return Me.packageOrderSubItemsField
		End Get
		Set
			Me.packageOrderSubItemsField = value
		End Set
	End Property
End Class

''' <summary>
''' The top-level order record. It lists no XmlInclude because it has no subclasses; the
''' polymorphism of its items is handled by OrderItem's own includes.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales")>  _
Public Class Order
	
	Private idField As String
	
	''' <summary>
	''' Always written as a full xs:dateTime, because there is no Specified flag; an unset date goes
	''' out as Date.MinValue.
	''' </summary>
	Private dateField As Date
	
	Private contactField As Contact
	
	Private paymentTransactionCodeField As String
	
	Private voucherNumberField As String
	
	Private confirmationNumberField As String
	
	Private orderItemsField() As OrderItem
	
	Private attributesField() As Attribute
	
	''' <summary>
	''' Written only when DeliveryModeSpecified is True, because an enum has no Nothing state to
	''' signal absence.
	''' </summary>
	Private deliveryModeField As DeliveryModeEnum
	
	Private deliveryModeFieldSpecified As Boolean
	
	''' <summary>
	''' A 16-bit signed value, so only -32768 through 32767 fit. Assigning 40000 through an implicit
	''' conversion overflows under default checking.
	''' </summary>
	Private sortOrderField As Short
	
	''' <summary>
	''' Must be set to True for SortOrder to be written. After a read, False means the element was
	''' absent and SortOrder is 0.
	''' </summary>
	Private sortOrderFieldSpecified As Boolean
	
	Public Property Id() As String
		Get
			Return Me.idField
		End Get
		Set
			Me.idField = value
		End Set
	End Property
	
	''' <summary>
	''' The brackets escape the VB keyword Date, so both the property and its element are still
	''' named Date.
	''' </summary>
	Public Property [Date]() As Date
		Get
			Return Me.dateField
		End Get
		Set
			Me.dateField = value
		End Set
	End Property
	
	Public Property Contact() As Contact
		Get
			Return Me.contactField
		End Get
		Set
			Me.contactField = value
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
	Public Property OrderItems() As OrderItem()
		Get
			Return Me.orderItemsField
		End Get
		Set
			Me.orderItemsField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
	Public Property Attributes() As Attribute()
		Get
			Return Me.attributesField
		End Get
		Set
			Me.attributesField = value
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
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property DeliveryModeSpecified() As Boolean
		Get
			Return Me.deliveryModeFieldSpecified
		End Get
		Set
			Me.deliveryModeFieldSpecified = value
		End Set
	End Property
	
	Public Property SortOrder() As Short
		Get
			Return Me.sortOrderField
		End Get
		Set
			Me.sortOrderField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property SortOrderSpecified() As Boolean
		Get
			Return Me.sortOrderFieldSpecified
		End Get
		Set
			Me.sortOrderFieldSpecified = value
		End Set
	End Property
End Class

''' <summary>
''' Pairs one order with its seller. Either one is simply omitted from the XML when it is Nothing.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/sales")>  _
Public Class OrderInformation
	
	Private orderField As Order
	
	Private sellerField As Seller
	
	Public Property Order() As Order
		Get
			Return Me.orderField
		End Get
		Set
			Me.orderField = value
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
''' MustInherit, so it is never created directly. An incoming element typed as LocationDescriptor
''' has to carry an xsi:type naming one of the three included subclasses, because the serializer
''' cannot instantiate the base. The subclasses add no members of their own.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractor"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(CheckpointDescriptor)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AreaDescriptor)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(GateDescriptor))>  _
Public MustInherit Class LocationDescriptor
	
	Private idField As String
	
	Private nameField() As LocalizedText
	
	Private descriptionField() As LocalizedText
	
	Public Property Id() As String
		Get
			Return Me.idField
		End Get
		Set
			Me.idField = value
		End Set
	End Property
	
	''' <summary>
	''' This class lives in the contractor namespace, so the LocalizedText entries need an explicit
	''' common namespace to match the elements as sent.
	''' </summary>
	<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
	Public Property Name() As LocalizedText()
		Get
			Return Me.nameField
		End Get
		Set
			Me.nameField = value
		End Set
	End Property
	
	''' <summary>
	''' Same namespace override as Name. A Nothing array omits the Description wrapper.
	''' </summary>
	<System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=false)>  _
	Public Property Description() As LocalizedText()
		Get
			Return Me.descriptionField
		End Get
		Set
			Me.descriptionField = value
		End Set
	End Property
End Class

''' <summary>
''' Adds nothing to the base. The kind of location is carried only by the runtime type, and in XML
''' by xsi:type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractor")>  _
Public Class GateDescriptor
	Inherits LocationDescriptor
End Class

''' <summary>
''' An empty subclass, like GateDescriptor; code can tell the kinds apart only by testing the
''' runtime type, for example with TypeOf ... Is.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractor")>  _
Public Class CheckpointDescriptor
	Inherits LocationDescriptor
End Class

''' <summary>
''' Another member-less subclass. Renaming it changes the xsi:type value that documents must use.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractor")>  _
Public Class AreaDescriptor
	Inherits LocationDescriptor
End Class

''' <summary>
''' All four dates are written as XML attributes on the Season element, not as child elements. As
''' value types without Specified flags, all four always appear, and an unset one is written as
''' Date.MinValue.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractor")>  _
Public Class Season
	
	Private actualSeasonStartDateField As Date
	
	Private actualSeasonEndDateField As Date
	
	Private nextSeasonStartDateField As Date
	
	Private nextSeasonEndDateField As Date
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property ActualSeasonStartDate() As Date
		Get
			Return Me.actualSeasonStartDateField
		End Get
		Set
			Me.actualSeasonStartDateField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property ActualSeasonEndDate() As Date
		Get
			Return Me.actualSeasonEndDateField
		End Get
		Set
			Me.actualSeasonEndDateField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property NextSeasonStartDate() As Date
		Get
			Return Me.nextSeasonStartDateField
		End Get
		Set
			Me.nextSeasonStartDateField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlAttributeAttribute()>  _
	Public Property NextSeasonEndDate() As Date
		Get
			Return Me.nextSeasonEndDateField
		End Get
		Set
			Me.nextSeasonEndDateField = value
		End Set
	End Property
End Class

''' <summary>
''' Wraps a single code string. When the code is Nothing, the element is empty of content because
''' that child is omitted.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractor")>  _
Public Class ContractorSystemChipType
	
	Private chipTypeCodeField As String
	
	Public Property ChipTypeCode() As String
		Get
			Return Me.chipTypeCodeField
		End Get
		Set
			Me.chipTypeCodeField = value
		End Set
	End Property
End Class

''' <summary>
''' Describes a currency's code, rounding behaviour and fractional unit. Three of the integer
''' members are optional through Specified flags, while the code, rounding rule and precision are
''' always written.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/contractor")>  _
Public Class Currency
	
	''' <summary>
	''' The enum has no Specified flag, so it is always written, using the default enum value if
	''' never set.
	''' </summary>
	Private currencyCodeField As CurrencyCodeEnum
	
	Private roundingRuleField As RoundingRuleCodeEnum
	
	''' <summary>
	''' Always written as a decimal, 0 when unset. Nothing in this class checks it against
	''' RoundingRule.
	''' </summary>
	Private roundingPrecisionField As Decimal
	
	Private currency1Field As String
	
	Private fractionalCurrencyField As String
	
	''' <summary>
	''' Written only when DigitsAfterDecimalPointSpecified is True. Otherwise it is omitted, and
	''' after a read it stays 0.
	''' </summary>
	Private digitsAfterDecimalPointField As Integer
	
	Private digitsAfterDecimalPointFieldSpecified As Boolean
	
	''' <summary>
	''' Has the same Specified pairing; after a read, FractionalUnitSpecified is True only if the
	''' element was present.
	''' </summary>
	Private fractionalUnitField As Integer
	
	Private fractionalUnitFieldSpecified As Boolean
	
	''' <summary>
	''' Unsigned 64-bit and optional. It is written only when ForeignCurrencyIndexSpecified is True.
	''' </summary>
	Private foreignCurrencyIndexField As ULong
	
	Private foreignCurrencyIndexFieldSpecified As Boolean
	
	Public Property CurrencyCode() As CurrencyCodeEnum
		Get
			Return Me.currencyCodeField
		End Get
		Set
			Me.currencyCodeField = value
		End Set
	End Property
	
	Public Property RoundingRule() As RoundingRuleCodeEnum
		Get
			Return Me.roundingRuleField
		End Get
		Set
			Me.roundingRuleField = value
		End Set
	End Property
	
	Public Property RoundingPrecision() As Decimal
		Get
			Return Me.roundingPrecisionField
		End Get
		Set
			Me.roundingPrecisionField = value
		End Set
	End Property
	
	''' <summary>
	''' The element is named Currency while the property is Currency1, so renaming the property
	''' leaves the XML unchanged, but editing the attribute argument does not.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute("Currency")>  _
	Public Property Currency1() As String
		Get
			Return Me.currency1Field
		End Get
		Set
			Me.currency1Field = value
		End Set
	End Property
	
	Public Property FractionalCurrency() As String
		Get
			Return Me.fractionalCurrencyField
		End Get
		Set
			Me.fractionalCurrencyField = value
		End Set
	End Property
	
	Public Property DigitsAfterDecimalPoint() As Integer
		Get
			Return Me.digitsAfterDecimalPointField
		End Get
		Set
			Me.digitsAfterDecimalPointField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property DigitsAfterDecimalPointSpecified() As Boolean
		Get
			Return Me.digitsAfterDecimalPointFieldSpecified
		End Get
		Set
			Me.digitsAfterDecimalPointFieldSpecified = value
		End Set
	End Property
	
	Public Property FractionalUnit() As Integer
		Get
			Return Me.fractionalUnitField
		End Get
		Set
			Me.fractionalUnitField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property FractionalUnitSpecified() As Boolean
		Get
			Return Me.fractionalUnitFieldSpecified
		End Get
		Set
			Me.fractionalUnitFieldSpecified = value
		End Set
	End Property
	
	Public Property ForeignCurrencyIndex() As ULong
		Get
			Return Me.foreignCurrencyIndexField
		End Get
		Set
			Me.foreignCurrencyIndexField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property ForeignCurrencyIndexSpecified() As Boolean
		Get
			Return Me.foreignCurrencyIndexFieldSpecified
		End Get
		Set
			Me.foreignCurrencyIndexFieldSpecified = value
		End Set
	End Property
End Class

''' <summary>
''' A concrete base for categories. Its XmlInclude list covers ValidityCategory, AgeCategory,
''' DateCategory and ConsumerCategory, so any Category-typed slot can carry any of them with
''' xsi:type.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidityCategory)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AgeCategory)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DateCategory)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumerCategory))>  _
Public Class Category
	
	Private idField As String
	
	Private nameField() As LocalizedText
	
	Private descriptionField() As LocalizedText
	
	''' <summary>
	''' Here the sort key is an unsigned 64-bit value, unlike the signed Short on Order. It is
	''' written only when SortOrderSpecified is True.
	''' </summary>
	Private sortOrderField As ULong
	
	Private sortOrderFieldSpecified As Boolean
	
	Public Property Id() As String
		Get
			Return Me.idField
		End Get
		Set
			Me.idField = value
		End Set
	End Property
	
	''' <summary>
	''' No namespace override is needed, because this class is already in the common namespace and
	''' its array items inherit it.
	''' </summary>
	<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
	Public Property Name() As LocalizedText()
		Get
			Return Me.nameField
		End Get
		Set
			Me.nameField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
	Public Property Description() As LocalizedText()
		Get
			Return Me.descriptionField
		End Get
		Set
			Me.descriptionField = value
		End Set
	End Property
	
	Public Property SortOrder() As ULong
		Get
			Return Me.sortOrderField
		End Get
		Set
			Me.sortOrderField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property SortOrderSpecified() As Boolean
		Get
			Return Me.sortOrderFieldSpecified
		End Get
		Set
			Me.sortOrderFieldSpecified = value
		End Set
	End Property
End Class

''' <summary>
''' ValidityValue and ValueUnit are always written. Variable, MinValue and MaxValue are each written
''' only when their own Specified flag is True, and the class applies no ordering rule between
''' MinValue and MaxValue.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class ValidityCategory
	Inherits Category
	
	''' <summary>
	''' A Decimal with no Specified flag, so it is always present, as 0 when unset.
	''' </summary>
	Private validityValueField As Decimal
	
	Private valueUnitField As ValueUnitEnum
	
	Private variableField As Boolean
	
	Private variableFieldSpecified As Boolean
	
	Private minValueField As Decimal
	
	Private minValueFieldSpecified As Boolean
	
	Private maxValueField As Decimal
	
	Private maxValueFieldSpecified As Boolean
	
	Public Property ValidityValue() As Decimal
		Get
			Return Me.validityValueField
		End Get
		Set
			Me.validityValueField = value
		End Set
	End Property
	
	Public Property ValueUnit() As ValueUnitEnum
		Get
			Return Me.valueUnitField
		End Get
		Set
			Me.valueUnitField = value
		End Set
	End Property
	
	''' <summary>
	''' Because the Boolean false is a real value, only VariableSpecified separates an explicit
	''' false from an absent element.
	''' </summary>
	Public Property Variable() As Boolean
		Get
			Return Me.variableField
		End Get
		Set
			Me.variableField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property VariableSpecified() As Boolean
		Get
			Return Me.variableFieldSpecified
		End Get
		Set
			Me.variableFieldSpecified = value
		End Set
	End Property
	
	''' <summary>
	''' Optional lower bound; it is written only with MinValueSpecified True.
	''' </summary>
	Public Property MinValue() As Decimal
		Get
			Return Me.minValueField
		End Get
		Set
			Me.minValueField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property MinValueSpecified() As Boolean
		Get
			Return Me.minValueFieldSpecified
		End Get
		Set
			Me.minValueFieldSpecified = value
		End Set
	End Property
	
	''' <summary>
	''' Optional upper bound; it is written only with MaxValueSpecified True, and is independent of
	''' MinValue.
	''' </summary>
	Public Property MaxValue() As Decimal
		Get
			Return Me.maxValueField
		End Get
		Set
			Me.maxValueField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property MaxValueSpecified() As Boolean
		Get
			Return Me.maxValueFieldSpecified
		End Get
		Set
			Me.maxValueFieldSpecified = value
		End Set
	End Property
End Class

''' <summary>
''' Adds no members. Its XmlInclude repeats DateCategory and AgeCategory, so a member typed
''' ConsumerCategory, and not just Category, can hold either subclass.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DateCategory)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AgeCategory))>  _
Public Class ConsumerCategory
	Inherits Category
End Class

''' <summary>
''' Holds six optional dates: an overall from/to pair plus separate male and female pairs. Each is
''' written only when its own Specified flag is True, so any subset can be sent.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class DateCategory
	Inherits ConsumerCategory
	
	Private fromDateField As Date
	
	Private fromDateFieldSpecified As Boolean
	
	Private toDateField As Date
	
	Private toDateFieldSpecified As Boolean
	
	Private maleFromDateField As Date
	
	Private maleFromDateFieldSpecified As Boolean
	
	Private maleToDateField As Date
	
	Private maleToDateFieldSpecified As Boolean
	
	Private femaleFromDateField As Date
	
	Private femaleFromDateFieldSpecified As Boolean
	
	Private femaleToDateField As Date
	
	Private femaleToDateFieldSpecified As Boolean
	
	''' <summary>
	''' DataType "date" writes only the calendar part as xs:date, so a value set to 14:30 loses its
	''' time on the wire and reads back at midnight.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
	Public Property FromDate() As Date
		Get
			Return Me.fromDateField
		End Get
		Set
			Me.fromDateField = value
		End Set
	End Property
	
	''' <summary>
	''' Must be set together with FromDate for the date to be written; after a read, it tells a
	''' missing date apart from Date.MinValue.
	''' </summary>
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property FromDateSpecified() As Boolean
		Get
			Return Me.fromDateFieldSpecified
		End Get
		Set
			Me.fromDateFieldSpecified = value
		End Set
	End Property
	
	''' <summary>
	''' Same xs:date handling as FromDate. No check ties it to be on or after FromDate.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
	Public Property ToDate() As Date
		Get
			Return Me.toDateField
		End Get
		Set
			Me.toDateField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property ToDateSpecified() As Boolean
		Get
			Return Me.toDateFieldSpecified
		End Get
		Set
			Me.toDateFieldSpecified = value
		End Set
	End Property
	
	''' <summary>
	''' The male-specific pair uses the same date-only format and the same Specified rule as the
	''' overall pair.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
	Public Property MaleFromDate() As Date
		Get
			Return Me.maleFromDateField
		End Get
		Set
			Me.maleFromDateField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property MaleFromDateSpecified() As Boolean
		Get
			Return Me.maleFromDateFieldSpecified
		End Get
		Set
			Me.maleFromDateFieldSpecified = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
	Public Property MaleToDate() As Date
		Get
			Return Me.maleToDateField
		End Get
		Set
			Me.maleToDateField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property MaleToDateSpecified() As Boolean
		Get
			Return Me.maleToDateFieldSpecified
		End Get
		Set
			Me.maleToDateFieldSpecified = value
		End Set
	End Property
	
	''' <summary>
	''' The female-specific pair follows the same rules as the male pair.
	''' </summary>
	<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
	Public Property FemaleFromDate() As Date
		Get
			Return Me.femaleFromDateField
		End Get
		Set
			Me.femaleFromDateField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property FemaleFromDateSpecified() As Boolean
		Get
			Return Me.femaleFromDateFieldSpecified
		End Get
		Set
			Me.femaleFromDateFieldSpecified = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
	Public Property FemaleToDate() As Date
		Get
			Return Me.femaleToDateField
		End Get
		Set
			Me.femaleToDateField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property FemaleToDateSpecified() As Boolean
		Get
			Return Me.femaleToDateFieldSpecified
		End Get
		Set
			Me.femaleToDateFieldSpecified = value
		End Set
	End Property
End Class

''' <summary>
''' Holds six optional signed 64-bit age bounds: overall, male and female minimum and maximum. Each
''' is written only when its Specified flag is True, and no pair is checked for order.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class AgeCategory
	Inherits ConsumerCategory
	
	''' <summary>
	''' For example, MinAgeIncluded = 6 with MinAgeIncludedSpecified left False is not written at
	''' all, and a reader then sees 0 with the flag False.
	''' </summary>
	Private minAgeIncludedField As Long
	
	Private minAgeIncludedFieldSpecified As Boolean
	
	Private maxAgeIncludedField As Long
	
	Private maxAgeIncludedFieldSpecified As Boolean
	
	Private maleMinAgeInclField As Long
	
	Private maleMinAgeInclFieldSpecified As Boolean
	
	Private maleMaxAgeInclField As Long
	
	Private maleMaxAgeInclFieldSpecified As Boolean
	
	Private femaleMinAgeInclField As Long
	
	Private femaleMinAgeInclFieldSpecified As Boolean
	
	Private femaleMaxAgeInclField As Long
	
	Private femaleMaxAgeInclFieldSpecified As Boolean
	
	Public Property MinAgeIncluded() As Long
		Get
			Return Me.minAgeIncludedField
		End Get
		Set
			Me.minAgeIncludedField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property MinAgeIncludedSpecified() As Boolean
		Get
			Return Me.minAgeIncludedFieldSpecified
		End Get
		Set
			Me.minAgeIncludedFieldSpecified = value
		End Set
	End Property
	
	''' <summary>
	''' Its own flag, MaxAgeIncludedSpecified, controls whether it is written, apart from
	''' MinAgeIncluded.
	''' </summary>
	Public Property MaxAgeIncluded() As Long
		Get
			Return Me.maxAgeIncludedField
		End Get
		Set
			Me.maxAgeIncludedField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property MaxAgeIncludedSpecified() As Boolean
		Get
			Return Me.maxAgeIncludedFieldSpecified
		End Get
		Set
			Me.maxAgeIncludedFieldSpecified = value
		End Set
	End Property
	
	''' <summary>
	''' The male bounds repeat the overall pattern: one Long per bound, each with its own flag.
	''' </summary>
	Public Property MaleMinAgeIncl() As Long
		Get
			Return Me.maleMinAgeInclField
		End Get
		Set
			Me.maleMinAgeInclField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property MaleMinAgeInclSpecified() As Boolean
		Get
			Return Me.maleMinAgeInclFieldSpecified
		End Get
		Set
			Me.maleMinAgeInclFieldSpecified = value
		End Set
	End Property
	
	Public Property MaleMaxAgeIncl() As Long
		Get
			Return Me.maleMaxAgeInclField
		End Get
		Set
			Me.maleMaxAgeInclField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property MaleMaxAgeInclSpecified() As Boolean
		Get
			Return Me.maleMaxAgeInclFieldSpecified
		End Get
		Set
			Me.maleMaxAgeInclFieldSpecified = value
		End Set
	End Property
	
	''' <summary>
	''' The female bounds follow the same per-bound flag pattern.
	''' </summary>
	Public Property FemaleMinAgeIncl() As Long
		Get
			Return Me.femaleMinAgeInclField
		End Get
		Set
			Me.femaleMinAgeInclField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property FemaleMinAgeInclSpecified() As Boolean
		Get
			Return Me.femaleMinAgeInclFieldSpecified
		End Get
		Set
			Me.femaleMinAgeInclFieldSpecified = value
		End Set
	End Property
	
	Public Property FemaleMaxAgeIncl() As Long
		Get
			Return Me.femaleMaxAgeInclField
		End Get
		Set
			Me.femaleMaxAgeInclField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlIgnoreAttribute()>  _
	Public Property FemaleMaxAgeInclSpecified() As Boolean
		Get
			Return Me.femaleMaxAgeInclFieldSpecified
		End Get
		Set
			Me.femaleMaxAgeInclFieldSpecified = value
		End Set
	End Property
End Class

''' <summary>
''' MustInherit base for time-period definitions: series, ranges and the Not/And/Or logic nodes. An
''' incoming element must name a concrete listed subclass through xsi:type. Every period carries an
''' Id, which the logic nodes use to refer to one another.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common"),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(WeekdayTimePeriodSeries)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(YearlyTimePeriodSeries)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(MonthlyTimePeriodSeries)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(DailyTimePeriodSeries)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(OrTimePeriodNode)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(AndTimePeriodNode)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(NotTimePeriodNode)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TimeRange)),  _
 System.Xml.Serialization.XmlIncludeAttribute(GetType(TimePeriodSeriesBase))>  _
Public MustInherit Class TimePeriod
	
	Private idField As String
	
	Private nameField() As LocalizedText
	
	Private descriptionField() As LocalizedText
	
	''' <summary>
	''' A plain optional string, omitted when Nothing. The class attaches no behaviour to it.
	''' </summary>
	Private groupIdField As String
	
	Public Property Id() As String
		Get
			Return Me.idField
		End Get
		Set
			Me.idField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
	Public Property Name() As LocalizedText()
		Get
			Return Me.nameField
		End Get
		Set
			Me.nameField = value
		End Set
	End Property
	
	<System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
	Public Property Description() As LocalizedText()
		Get
			Return Me.descriptionField
		End Get
		Set
			Me.descriptionField = value
		End Set
	End Property
	
	Public Property GroupId() As String
		Get
			Return Me.groupIdField
		End Get
		Set
			Me.groupIdField = value
		End Set
	End Property
End Class

''' <summary>
''' Refers to its single operand by id string rather than holding a nested object, so the XML stays
''' flat. A reader has to match OperandID against the Id of another TimePeriod.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class NotTimePeriodNode
	Inherits TimePeriod
	
	Private operandIDField As String
	
	Public Property OperandID() As String
		Get
			Return Me.operandIDField
		End Get
		Set
			Me.operandIDField = value
		End Set
	End Property
End Class

''' <summary>
''' Both operands are id strings, not object references. Nothing here checks that they are set,
''' differ, or match an existing period.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class OrTimePeriodNode
	Inherits TimePeriod
	
	Private operand1IDField As String
	
	Private operand2IDField As String
	
	Public Property Operand1ID() As String
		Get
			Return Me.operand1IDField
		End Get
		Set
			Me.operand1IDField = value
		End Set
	End Property
	
	Public Property Operand2ID() As String
		Get
			Return Me.operand2IDField
		End Get
		Set
			Me.operand2IDField = value
		End Set
	End Property
End Class

''' <summary>
''' It has the same shape as OrTimePeriodNode, so the two are told apart only by runtime type and by
''' xsi:type in the XML.
''' </summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.18060"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common")>  _
Public Class AndTimePeriodNode
	Inherits TimePeriod
	
	Private operand1IDField As String
	
	Private operand2IDField As String
	
	Public Property Operand1ID() As String
		Get
			Return Me.operand1IDField
		End Get
		Set
			Me.operand1IDField = value
		End Set
	End Property
	
	Public Property Operand2ID() As String
		Get
			Return Me.operand2IDField
		End Get
		Set
			Me.operand2IDField = value
		End Set
	End Property
End Class
