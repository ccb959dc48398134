' Defines the catalog product base class and the per-category tables attached to it. Product
' cannot be created directly. Its XmlInclude list names MerchandizeProduct, PackageProduct,
' TicketProduct and ValidationProduct, so XmlSerializer can write an xsi:type for each and rebuild
' the matching subclass on reading. Per-category data is kept as arrays keyed by consumer and
' price category ids. CalculationSetting picks a calculation rule, AttributeMapItem pairs an
' AttributeMapItemKey with an AttributeMapItemValue holding one Attribute, and PriceMap lists the
' price list ids that apply along with a mode. VariablePriceInput holds a Money range on its own.
Option Strict On
Option Explicit On

Imports System.Xml.Serialization

''' <summary>
''' Without these XmlInclude entries, the serializer rejects a derived instance placed where Product
''' is declared, because it only knows the types reachable from the declared ones. A new subclass
''' needs its own entry here.
''' </summary>
<Serializable(),
 XmlInclude(GetType(MerchandizeProduct)),
 XmlInclude(GetType(PackageProduct)),
 XmlInclude(GetType(TicketProduct)),
 XmlInclude(GetType(ValidationProduct)),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public MustInherit Class Product

    Private idField As String
    Private nameField As LocalizedText()
    Private descriptionField As LocalizedText()
    ''' <summary>
    ''' These Boolean flags are always serialized. IsAdditionalProductOnly and AutomaticReceipt read
    ''' back as false when they are absent from the XML.
    ''' </summary>
    Private isAdditionalProductOnlyField As Boolean
    Private accountNumberField As String
    Private taxRateIdField As String
    Private automaticReceiptField As Boolean
    Private productCategoryIdField As String
    ''' <summary>
    ''' ConsumerCategoryIds and PriceCategoryIds both serialize as wrappers of CategoryId elements
    ''' in the common namespace. Only the wrapper element's name tells the two lists apart.
    ''' </summary>
    Private consumerCategoryIdsField As String()
    Private priceCategoryIdsField As String()
    ''' <summary>
    ''' Each CalculationSetting is written as a PriceCalculationSetting element inside the
    ''' CalculationSettings wrapper, so the item name differs from the class name.
    ''' </summary>
    Private calculationSettingsField As CalculationSetting()
    Private attributesField As AttributeMapItem()
    ''' <summary>
    ''' Unlike the wrapped arrays above, PriceMaps uses XmlElement. Each PriceMap becomes a repeated
    ''' PriceMaps element placed directly under the product, with no container.
    ''' </summary>
    Private priceMapsField As PriceMap()
    ''' <summary>
    ''' SortOrder and Nature are optional value types, each written only when its Specified flag is
    ''' True. A SortOrder of 0 set without SortOrderSpecified is dropped from the output. A value
    ''' read from XML sets the flag.
    ''' </summary>
    Private sortOrderField As ULong
    Private sortOrderFieldSpecified As Boolean
    Private natureField As ProductNatureEnum
    Private natureFieldSpecified As Boolean

    Public Property Id() As String
        Get
            Return Me.idField
        End Get
        Set
            Me.idField = value
        End Set
    End Property

    <XmlArrayItem([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=False)>
    Public Property Name() As LocalizedText()
        Get
            Return Me.nameField
        End Get
        Set
            Me.nameField = value
        End Set
    End Property

    <XmlArrayItem([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=False)>
    Public Property Description() As LocalizedText()
        Get
            Return Me.descriptionField
        End Get
        Set
            Me.descriptionField = value
        End Set
    End Property

    Public Property IsAdditionalProductOnly() As Boolean
        Get
            Return Me.isAdditionalProductOnlyField
        End Get
        Set
            Me.isAdditionalProductOnlyField = value
        End Set
    End Property

    Public Property AccountNumber() As String
        Get
            Return Me.accountNumberField
        End Get
        Set
            Me.accountNumberField = value
        End Set
    End Property

    Public Property TaxRateId() As String
        Get
            Return Me.taxRateIdField
        End Get
        Set
            Me.taxRateIdField = value
        End Set
    End Property

    Public Property AutomaticReceipt() As Boolean
        Get
            Return Me.automaticReceiptField
        End Get
        Set
            Me.automaticReceiptField = value
        End Set
    End Property

    Public Property ProductCategoryId() As String
        Get
            Return Me.productCategoryIdField
        End Get
        Set
            Me.productCategoryIdField = value
        End Set
    End Property

    <XmlArrayItem("CategoryId", [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=False)>
    Public Property ConsumerCategoryIds() As String()
        Get
            Return Me.consumerCategoryIdsField
        End Get
        Set
            Me.consumerCategoryIdsField = value
        End Set
    End Property

    <XmlArrayItem("CategoryId", [Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/common", IsNullable:=False)>
    Public Property PriceCategoryIds() As String()
        Get
            Return Me.priceCategoryIdsField
        End Get
        Set
            Me.priceCategoryIdsField = value
        End Set
    End Property

    <XmlArrayItem("PriceCalculationSetting", IsNullable:=False)>
    Public Property CalculationSettings() As CalculationSetting()
        Get
            Return Me.calculationSettingsField
        End Get
        Set
            Me.calculationSettingsField = value
        End Set
    End Property

    <XmlArrayItem(IsNullable:=False)>
    Public Property Attributes() As AttributeMapItem()
        Get
            Return Me.attributesField
        End Get
        Set
            Me.attributesField = value
        End Set
    End Property

    <XmlElement("PriceMaps")>
    Public Property PriceMaps() As PriceMap()
        Get
            Return Me.priceMapsField
        End Get
        Set
            Me.priceMapsField = value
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

    <XmlIgnore()>
    Public Property SortOrderSpecified() As Boolean
        Get
            Return Me.sortOrderFieldSpecified
        End Get
        Set
            Me.sortOrderFieldSpecified = value
        End Set
    End Property

    Public Property Nature() As ProductNatureEnum
        Get
            Return Me.natureField
        End Get
        Set
            Me.natureField = value
        End Set
    End Property

    <XmlIgnore()>
    Public Property NatureSpecified() As Boolean
        Get
            Return Me.natureFieldSpecified
        End Get
        Set
            Me.natureFieldSpecified = value
        End Set
    End Property

End Class

''' <summary>
''' Holds the rule for one consumer and price category pair. With CalculationRuleSpecified False, no
''' rule is given and the element is omitted. That state differs from every enum value, including
''' the default one.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class CalculationSetting

    Private consumerCategoryIdField As String
    Private priceCategoryIdField As String
    Private calculationRuleField As CalculationCodeEnum
    Private calculationRuleFieldSpecified As Boolean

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

    Public Property CalculationRule() As CalculationCodeEnum
        Get
            Return Me.calculationRuleField
        End Get
        Set
            Me.calculationRuleField = value
        End Set
    End Property

    <XmlIgnore()>
    Public Property CalculationRuleSpecified() As Boolean
        Get
            Return Me.calculationRuleFieldSpecified
        End Get
        Set
            Me.calculationRuleFieldSpecified = value
        End Set
    End Property

End Class

''' <summary>
''' One entry of the per-category attribute table. The value wraps a single Attribute, so several
''' attributes for one category pair need several entries.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class AttributeMapItem

    Private keyField As AttributeMapItemKey
    Private valueField As AttributeMapItemValue

    Public Property Key() As AttributeMapItemKey
        Get
            Return Me.keyField
        End Get
        Set
            Me.keyField = value
        End Set
    End Property

    Public Property Value() As AttributeMapItemValue
        Get
            Return Me.valueField
        End Get
        Set
            Me.valueField = value
        End Set
    End Property

End Class

<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class AttributeMapItemKey

    Private consumerCategoryIdField As String
    Private priceCategoryIdField As String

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

End Class

<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class AttributeMapItemValue

    Private attributeField As Attribute

    Public Property Attribute() As Attribute
        Get
            Return Me.attributeField
        End Get
        Set
            Me.attributeField = value
        End Set
    End Property

End Class

''' <summary>
''' Maps a consumer and price category pair to price lists by id, together with a calculation mode.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class PriceMap

    Private consumerCategoryIdField As String
    Private priceCategoryIdField As String
    ''' <summary>
    ''' Each id becomes its own PriceListId element placed directly inside PriceMap. A Nothing array
    ''' writes none, and reading gathers every one found back into the array in document order.
    ''' </summary>
    Private priceListIdField As String()
    ''' <summary>
    ''' Mode has no Specified flag, so it is always written.
    ''' </summary>
    Private modeField As CalculationModeEnum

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

    <XmlElement("PriceListId")>
    Public Property PriceListId() As String()
        Get
            Return Me.priceListIdField
        End Get
        Set
            Me.priceListIdField = value
        End Set
    End Property

    Public Property Mode() As CalculationModeEnum
        Get
            Return Me.modeField
        End Get
        Set
            Me.modeField = value
        End Set
    End Property

End Class

''' <summary>
''' Min and max are independent Money references, and each is omitted while Nothing. No check keeps
''' the minimum at or below the maximum.
''' </summary>
<Serializable(),
 System.CodeDom.Compiler.GeneratedCode("System.Xml", "4.0.30319.18060"),
 DebuggerStepThrough(),
 System.ComponentModel.DesignerCategory("code"),
 XmlType([Namespace]:="http://www.torvozo.com/contractor/dtaservice/v9/catalog")>
Public Class VariablePriceInput

    Private variablePriceMinField As Money
    Private variablePriceMaxField As Money

    Public Property VariablePriceMin() As Money
        Get
            Return Me.variablePriceMinField
        End Get
        Set
            Me.variablePriceMinField = value
        End Set
    End Property

    Public Property VariablePriceMax() As Money
        Get
            Return Me.variablePriceMaxField
        End Get
        Set
            Me.variablePriceMaxField = value
        End Set
    End Property

End Class
