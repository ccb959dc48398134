' Declares the catalog product records that an XML serializer reads and writes. Product is an
' abstract root, and the XmlInclude list decides which concrete kind each element becomes. A
' product holds localized texts, category ids, attribute maps keyed by consumer and price category
' pairs, price maps, identification types and calculation settings. Every class only stores fields
' behind properties, so the serialization attributes on the members set the wire shape: Specified
' flags gate optional value-type elements, XmlArrayItem wraps arrays in a container element, and
' XmlElement writes them as repeated siblings. No value is validated in these classes, and Option
' Strict Off lets implicit narrowing conversions compile here.
Option Strict Off
Option Explicit On

Imports System.Diagnostics
Imports System.Web.Services
Imports System.Xml.Serialization

Namespace InventoryService
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MerchandizeProduct)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PackageProduct)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketProduct)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidationProduct)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public MustInherit Class Product
        
        ''' <summary>
        ''' Product is MustInherit, so the serializer never creates it directly. Incoming XML must
        ''' name a concrete subtype through xsi:type, and the XmlInclude list on the class lets that
        ''' name resolve. Serializing a subclass that is missing from that list throws
        ''' InvalidOperationException, so a new product kind needs its own XmlInclude here. Each
        ''' field backs exactly one property, and a reference field left Nothing, such as this
        ''' identifier, is left out of the XML rather than written empty.
        ''' </summary>
        Private idField As String
        
        ''' <summary>
        ''' The setters store the caller's array reference without copying it, so changing the
        ''' array's items after assignment changes what is serialized.
        ''' </summary>
        Private nameField() As LocalizedText
        
        Private descriptionField() As LocalizedText
        
        ''' <summary>
        ''' A plain Boolean with no Specified companion is always written. When reading, an absent
        ''' element gives False, so "not sent" and "sent as false" look the same.
        ''' </summary>
        Private isAdditionalProductOnlyField As Boolean
        
        Private accountNumberField As String
        
        Private taxModelIdField As String
        
        Private automaticReceiptField As Boolean
        
        Private productCategoryIdField As String
        
        ''' <summary>
        ''' AttributeMapItemKey, PriceMap and CalculationSetting each carry their own
        ''' ConsumerCategoryId and PriceCategoryId pair. Nothing in these classes checks that those
        ''' pairs use ids listed in this array or in priceCategoryIdsField.
        ''' </summary>
        Private consumerCategoryIdsField() As String
        
        Private priceCategoryIdsField() As String
        
        Private attributesField() As AttributeMapItem
        
        ''' <summary>
        ''' Unlike the other arrays in Product, this one is serialized without a wrapper element;
        ''' see the PriceMaps property.
        ''' </summary>
        Private priceMapsField() As PriceMap
        
        Private activeField As Boolean
        
        ''' <summary>
        ''' This field is paired with sortOrderFieldSpecified. The serializer writes SortOrder only
        ''' when the flag is True, and it sets the flag when reading finds the element. Setting
        ''' SortOrder to 5 while the flag stays False sends nothing, and reading that XML back gives
        ''' 0 with the flag False.
        ''' </summary>
        Private sortOrderField As ULong
        
        Private sortOrderFieldSpecified As Boolean
        
        ''' <summary>
        ''' This uses the same Specified pattern as SortOrder. An absent element leaves the enum at
        ''' its zero value, so check NatureSpecified before relying on Nature.
        ''' </summary>
        Private natureField As ProductNatureEnum
        
        Private natureFieldSpecified As Boolean
        
        ''' <summary>
        ''' The items are typed as the abstract VAIdentificationType, so each one must be a subclass
        ''' instance that the serializer can name through xsi:type.
        ''' </summary>
        Private supportedVAIdentificationTypesField() As VAIdentificationType
        
        Private calculationSettingsField() As CalculationSetting
        
        Private reservedForSpecialUseCaseField As Boolean
        
        ''' <summary>
        ''' Version follows the Specified pattern as well. Reading XML without a Version element
        ''' gives 0 with VersionSpecified False, so 0 is only a real version when the flag is True.
        ''' </summary>
        Private versionField As Integer
        
        Private versionFieldSpecified As Boolean
        
        Private contractorIdField As String
        
        Private catalogIdField As String
        
        ''' <summary>
        ''' Both deletion settings below are optional value types with their own Specified flags. If
        ''' a flag is False, the value beside it is not sent, whatever it holds.
        ''' </summary>
        Private contactDataDeletionModeField As ContactDataDeletionModeEnum
        
        Private contactDataDeletionModeFieldSpecified As Boolean
        
        ''' <summary>
        ''' An Integer with no range check here, so zero or negative offsets pass through unchanged.
        ''' </summary>
        Private dataDeletionOffsetDaysField As Integer
        
        Private dataDeletionOffsetDaysFieldSpecified As Boolean
        
        Private externalIdField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The array is written as a Name container element, with one child per LocalizedText in
        ''' the common data namespace. IsNullable:=false makes the serializer skip Nothing entries
        ''' instead of writing them with xsi:nil. A Nothing array leaves out the container, while an
        ''' empty array writes an empty container.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Name() As LocalizedText()
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same container-and-items layout as Name. The item namespace is overridden, but
        ''' the container element keeps the namespace of the class.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always serialized because it has no Specified flag.
        ''' </summary>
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
        
        Public Property TaxModelId() As String
            Get
                Return Me.taxModelIdField
            End Get
            Set
                Me.taxModelIdField = value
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
        
        ''' <summary>
        ''' The item element name is overridden to CategoryId, so the XML has a ConsumerCategoryIds
        ''' container holding CategoryId children in the common catalog namespace. Nothing string
        ''' entries are skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("CategoryId", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property ConsumerCategoryIds() As String()
            Get
                Return Me.consumerCategoryIdsField
            End Get
            Set
                Me.consumerCategoryIdsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Uses the same CategoryId item name as ConsumerCategoryIds. Only the container element
        ''' name tells the two lists apart, so renaming either property changes the wire format.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("CategoryId", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property PriceCategoryIds() As String()
            Get
                Return Me.priceCategoryIdsField
            End Get
            Set
                Me.priceCategoryIdsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No item name is given, so each entry is written under the default name taken from the
        ''' AttributeMapItem type. This is a list rather than a dictionary, so two entries with the
        ''' same key pair can both appear, and nothing here chooses between them.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Attributes() As AttributeMapItem()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement removes the container. Each PriceMap becomes its own PriceMaps element
        ''' directly under the product, so two maps give two sibling PriceMaps elements. When
        ''' reading, all such siblings are gathered into this array. Switching to XmlArrayItem would
        ''' change the XML layout that both sides expect.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PriceMaps")>  _
        Public Property PriceMaps() As PriceMap()
            Get
                Return Me.priceMapsField
            End Get
            Set
                Me.priceMapsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written; an absent element reads as False.
        ''' </summary>
        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' ULong holds 0 through 18446744073709551615, the same range as xs:unsignedLong. Under
        ''' Option Strict Off, assigning a negative Integer compiles, but with the default overflow
        ''' checking it throws OverflowException at run time.
        ''' </summary>
        Public Property SortOrder() As ULong
            Get
                Return Me.sortOrderField
            End Get
            Set
                Me.sortOrderField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer finds it only through the
        ''' name SortOrder plus Specified, so renaming either member breaks the pairing. Assigning
        ''' SortOrder does not set this flag, so callers must set both.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SortOrderSpecified() As Boolean
            Get
                Return Me.sortOrderFieldSpecified
            End Get
            Set
                Me.sortOrderFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only sent when NatureSpecified is True.
        ''' </summary>
        Public Property Nature() As ProductNatureEnum
            Get
                Return Me.natureField
            End Get
            Set
                Me.natureField = value
            End Set
        End Property
        
        ''' <summary>
        ''' This follows the same naming convention as SortOrderSpecified. It becomes True after
        ''' reading only if a Nature element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property NatureSpecified() As Boolean
            Get
                Return Me.natureFieldSpecified
            End Get
            Set
                Me.natureFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Items keep the element name VAIdentificationType, and each one carries an xsi:type that
        ''' names one of the five subtypes listed on that class. Nothing entries are skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property SupportedVAIdentificationTypes() As VAIdentificationType()
            Get
                Return Me.supportedVAIdentificationTypesField
            End Get
            Set
                Me.supportedVAIdentificationTypesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Items are renamed PriceCalculationSetting inside a CalculationSettings container. That
        ''' item name is what readers expect, not the CalculationSetting type name.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("PriceCalculationSetting", IsNullable:=false)>  _
        Public Property CalculationSettings() As CalculationSetting()
            Get
                Return Me.calculationSettingsField
            End Get
            Set
                Me.calculationSettingsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written; no Specified flag.
        ''' </summary>
        Public Property ReservedForSpecialUseCase() As Boolean
            Get
                Return Me.reservedForSpecialUseCaseField
            End Get
            Set
                Me.reservedForSpecialUseCaseField = value
            End Set
        End Property
        
        Public Property Version() As Integer
            Get
                Return Me.versionField
            End Get
            Set
                Me.versionField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Must be set together with Version. A Version value with this flag False is silently
        ''' dropped on write.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property VersionSpecified() As Boolean
            Get
                Return Me.versionFieldSpecified
            End Get
            Set
                Me.versionFieldSpecified = value
            End Set
        End Property
        
        Public Property ContractorId() As String
            Get
                Return Me.contractorIdField
            End Get
            Set
                Me.contractorIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The reference-type ids here and below are omitted from the XML when Nothing.
        ''' </summary>
        Public Property CatalogId() As String
            Get
                Return Me.catalogIdField
            End Get
            Set
                Me.catalogIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only sent when ContactDataDeletionModeSpecified is True; an absent element reads as the
        ''' enum's zero value.
        ''' </summary>
        Public Property ContactDataDeletionMode() As ContactDataDeletionModeEnum
            Get
                Return Me.contactDataDeletionModeField
            End Get
            Set
                Me.contactDataDeletionModeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ContactDataDeletionModeSpecified() As Boolean
            Get
                Return Me.contactDataDeletionModeFieldSpecified
            End Get
            Set
                Me.contactDataDeletionModeFieldSpecified = value
            End Set
        End Property
        
        Public Property DataDeletionOffsetDays() As Integer
            Get
                Return Me.dataDeletionOffsetDaysField
            End Get
            Set
                Me.dataDeletionOffsetDaysField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Set this to True whenever DataDeletionOffsetDays carries a value that should be sent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DataDeletionOffsetDaysSpecified() As Boolean
            Get
                Return Me.dataDeletionOffsetDaysFieldSpecified
            End Get
            Set
                Me.dataDeletionOffsetDaysFieldSpecified = value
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public Class AttributeMapItem
        
        ''' <summary>
        ''' Links one key, a consumer and price category pair, to one attribute value. Either
        ''' reference may be Nothing, and its element is then omitted.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public Class AttributeMapItemKey
        
        ''' <summary>
        ''' Either id may be Nothing, and its element is then left out. These classes do not define
        ''' what a missing id means, for example whether it matches any category.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public Class AttributeMapItemValue
        
        ''' <summary>
        ''' Wraps exactly one Attribute. Inside this namespace the plain name Attribute refers to
        ''' the class below, not System.Attribute, so code here that needs the framework type must
        ''' write its full name.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class Attribute
        Inherits BaseAttribute
        
        ''' <summary>
        ''' This class lives in the common catalog namespace, unlike Product and AttributeMapItem.
        ''' It inherits Key and Value from BaseAttribute and adds descriptive data to them.
        ''' </summary>
        Private attributeTypeIdField As String
        
        Private nameField() As LocalizedText
        
        Private isVariableField As Boolean
        
        Private metaInfoField As String
        
        ''' <summary>
        ''' Uses the same optional pattern as Product.SortOrder: it is sent only when
        ''' sortOrderFieldSpecified is True, and an absent element reads as 0 with the flag False.
        ''' </summary>
        Private sortOrderField As ULong
        
        Private sortOrderFieldSpecified As Boolean
        
        Public Property AttributeTypeId() As String
            Get
                Return Me.attributeTypeIdField
            End Get
            Set
                Me.attributeTypeIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Localized names follow the same container layout as Product.Name, and Nothing entries
        ''' are skipped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Name() As LocalizedText()
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written; an absent element reads as False.
        ''' </summary>
        Public Property IsVariable() As Boolean
            Get
                Return Me.isVariableField
            End Get
            Set
                Me.isVariableField = value
            End Set
        End Property
        
        Public Property MetaInfo() As String
            Get
                Return Me.metaInfoField
            End Get
            Set
                Me.metaInfoField = value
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
        
        ''' <summary>
        ''' This flag must be set for Attribute.SortOrder to be sent; assigning SortOrder alone
        ''' leaves it False.
        ''' </summary>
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Attribute)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class BaseAttribute
        
        ''' <summary>
        ''' BaseAttribute can be instantiated, and its XmlInclude of Attribute lets a
        ''' BaseAttribute-typed slot hold an Attribute, marked in the XML by xsi:type. The key is a
        ''' free string with no uniqueness check.
        ''' </summary>
        Private keyField As String
        
        ''' <summary>
        ''' AttributeValue is abstract, so every non-Nothing value here is one of its ten included
        ''' subtypes and is written with an xsi:type naming it.
        ''' </summary>
        Private valueField As AttributeValue
        
        Public Property Key() As String
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The runtime subtype decides the content. For example, an IntAttributeValue holding 42
        ''' writes a Value element whose xsi:type is IntAttributeValue and which contains a child
        ''' Value of 42. The reader rebuilds the same subtype from that xsi:type.
        ''' </summary>
        Public Property Value() As AttributeValue
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BooleanAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DateTimeAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DateAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(UnsignedLongAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(LongAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DecimalAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(IntAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(StringAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BinaryAttributeValue)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ImageAttributeValue)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public MustInherit Class AttributeValue
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class BooleanAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' Each AttributeValue subtype holds a single Value. A value kind that is not in the
        ''' XmlInclude list on AttributeValue cannot be serialized, so a new kind must be added
        ''' there.
        ''' </summary>
        Private valueField As Boolean
        
        Public Property Value() As Boolean
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class DateTimeAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' Written as xs:dateTime, so the time of day is kept, unlike DateAttributeValue.
        ''' </summary>
        Private valueField As Date
        
        Public Property Value() As Date
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class DateAttributeValue
        Inherits AttributeValue
        
        Private valueField As Date
        
        ''' <summary>
        ''' DataType date writes only the calendar date, so any time part is dropped on write. A
        ''' value holding 14:30 comes back as midnight of the same day.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property Value() As Date
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class UnsignedLongAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' ULong holds 0 through 18446744073709551615; use LongAttributeValue for negative numbers.
        ''' </summary>
        Private valueField As ULong
        
        Public Property Value() As ULong
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class LongAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' Signed 64-bit, from -9223372036854775808 to 9223372036854775807.
        ''' </summary>
        Private valueField As Long
        
        Public Property Value() As Long
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class DecimalAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' Decimal keeps exact base-ten digits, so 0.1 round-trips exactly, which a floating-point
        ''' type would not guarantee.
        ''' </summary>
        Private valueField As Decimal
        
        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class IntAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' Signed 32-bit; a value above 2147483647 needs LongAttributeValue.
        ''' </summary>
        Private valueField As Integer
        
        Public Property Value() As Integer
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class StringAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' A Nothing string leaves out the inner Value element, and reading that back gives Nothing
        ''' rather than an empty string.
        ''' </summary>
        Private valueField As String
        
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class BinaryAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' Raw bytes plus a MIME type string. Nothing checks that the string matches the bytes.
        ''' </summary>
        Private valueField() As Byte
        
        Private mimetypeField As String
        
        ''' <summary>
        ''' The bytes are written as base64 text, four characters for every three bytes rounded up,
        ''' so a 300-byte array becomes 400 characters. A Nothing array leaves out the element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Value() As Byte()
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        Public Property Mimetype() As String
            Get
                Return Me.mimetypeField
            End Get
            Set
                Me.mimetypeField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class ImageAttributeValue
        Inherits AttributeValue
        
        ''' <summary>
        ''' Wraps one Image; a Nothing image leaves out the Value element.
        ''' </summary>
        Private valueField As Image
        
        Public Property Value() As Image
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Partial Public Class Image
        
        ''' <summary>
        ''' The three sizes are ULongs without Specified flags, so they are always written, even as
        ''' 0. Nothing ties Length to Data's length or Height and Width to the image bytes.
        ''' </summary>
        Private imageTypeField As ImageTypeEnum
        
        Private heightField As ULong
        
        Private widthField As ULong
        
        Private lengthField As ULong
        
        Private dataField() As Byte
        
        Public Property ImageType() As ImageTypeEnum
            Get
                Return Me.imageTypeField
            End Get
            Set
                Me.imageTypeField = value
            End Set
        End Property
        
        Public Property Height() As ULong
            Get
                Return Me.heightField
            End Get
            Set
                Me.heightField = value
            End Set
        End Property
        
        Public Property Width() As ULong
            Get
                Return Me.widthField
            End Get
            Set
                Me.widthField = value
            End Set
        End Property
        
        Public Property Length() As ULong
            Get
                Return Me.lengthField
            End Get
            Set
                Me.lengthField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Base64-encoded the same way as BinaryAttributeValue.Value.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Property Data() As Byte()
            Get
                Return Me.dataField
            End Get
            Set
                Me.dataField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public Class PriceMap
        
        ''' <summary>
        ''' One pricing rule for a consumer and price category pair. It lists one or more price list
        ''' ids and a calculation mode.
        ''' </summary>
        Private consumerCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        ''' <summary>
        ''' The array is flattened through XmlElement on PriceListId below, so it has no container
        ''' element.
        ''' </summary>
        Private priceListIdField() As String
        
        ''' <summary>
        ''' Has no Specified flag, so it is always written. An unset mode goes out as the enum's
        ''' zero value.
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
        
        ''' <summary>
        ''' Each id becomes a sibling PriceListId element, so the array holding "A" and "B" writes
        ''' two PriceListId elements directly inside PriceMap.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PriceListId")>  _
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
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VAHashedCreditCardIdentificationType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VABarcodeIdentificationType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VAGenericIdentificationType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VALicensePlateIdentificationType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(VARFCardIdentificationType)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public MustInherit Class VAIdentificationType
        
        ''' <summary>
        ''' VAIdentificationType is abstract, and its XmlInclude list names five subtypes.
        ''' VAHashedCreditCardIdentificationType and VALicensePlateIdentificationType add no fields,
        ''' so their whole meaning is carried by the xsi:type name. Active is always written;
        ''' VirtualType is optional.
        ''' </summary>
        Private activeField As Boolean
        
        Private virtualTypeField As Boolean
        
        Private virtualTypeFieldSpecified As Boolean
        
        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Only sent when VirtualTypeSpecified is True.
        ''' </summary>
        Public Property VirtualType() As Boolean
            Get
                Return Me.virtualTypeField
            End Get
            Set
                Me.virtualTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' An absent VirtualType element reads as False with this flag False, so only the flag
        ''' tells "false" from "not sent".
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property VirtualTypeSpecified() As Boolean
            Get
                Return Me.virtualTypeFieldSpecified
            End Get
            Set
                Me.virtualTypeFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public Class VAHashedCreditCardIdentificationType
        Inherits VAIdentificationType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public Class VABarcodeIdentificationType
        Inherits VAIdentificationType
        
        ''' <summary>
        ''' Always written; an unset symbology is the enum's zero value.
        ''' </summary>
        Private symbologyField As BarcodeSymbologyEnum
        
        Public Property Symbology() As BarcodeSymbologyEnum
            Get
                Return Me.symbologyField
            End Get
            Set
                Me.symbologyField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public Class VAGenericIdentificationType
        Inherits VAIdentificationType
        
        ''' <summary>
        ''' Two free-form strings. Nothing limits them to a known set, and a Nothing string is
        ''' omitted.
        ''' </summary>
        Private identificationTypeField As String
        
        Private subTypeField As String
        
        Public Property IdentificationType() As String
            Get
                Return Me.identificationTypeField
            End Get
            Set
                Me.identificationTypeField = value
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
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public Class VALicensePlateIdentificationType
        Inherits VAIdentificationType
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public Class VARFCardIdentificationType
        Inherits VAIdentificationType
        
        ''' <summary>
        ''' An optional chip identifier, omitted from the XML when Nothing.
        ''' </summary>
        Private chipIdField As String
        
        Public Property ChipId() As String
            Get
                Return Me.chipIdField
            End Get
            Set
                Me.chipIdField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public Class CalculationSetting
        
        ''' <summary>
        ''' Ties a calculation rule to one consumer and price category pair. The rule is optional.
        ''' </summary>
        Private consumerCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        Private calculationRuleField As CalculationCodeEnum
        
        ''' <summary>
        ''' The serializer checks this flag before writing CalculationRule. An absent element reads
        ''' as the enum's zero value with the flag False.
        ''' </summary>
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
        
        ''' <summary>
        ''' Follows the same Specified convention as Product.SortOrderSpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CalculationRuleSpecified() As Boolean
            Get
                Return Me.calculationRuleFieldSpecified
            End Get
            Set
                Me.calculationRuleFieldSpecified = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(PackageProduct)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TicketProduct)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidationProduct)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public Class MerchandizeProduct
        Inherits Product
        
        ''' <summary>
        ''' MerchandizeProduct extends Product. Its XmlInclude list names the same three product
        ''' kinds that Product lists, so a member typed MerchandizeProduct can still accept them
        ''' through xsi:type.
        ''' </summary>
        Private contactRequiredField As Boolean
        
        ''' <summary>
        ''' When Nothing, no VariablePriceInput element is written.
        ''' </summary>
        Private variablePriceInputField As VariablePriceInput
        
        ''' <summary>
        ''' The two quantities are optional ULongs with their own Specified flags. Nothing checks
        ''' that MinIssueQuantity does not exceed MaxIssueQuantity, so Min 10 and Max 2 are both
        ''' sent unchanged.
        ''' </summary>
        Private maxIssueQuantityField As ULong
        
        Private maxIssueQuantityFieldSpecified As Boolean
        
        Private minIssueQuantityField As ULong
        
        Private minIssueQuantityFieldSpecified As Boolean
        
        Private issueValidityPeriodIdField As String
        
        ''' <summary>
        ''' Uses the container-and-items layout, and Nothing entries are skipped.
        ''' </summary>
        Private additionalProductItemsField() As AdditionalProductItemMapItem
        
        Private defaultConsumerCategoryIdField As String
        
        Private defaultPriceCategoryIdField As String
        
        ''' <summary>
        ''' The False initializer matches DefaultValue(false) on the property. The serializer omits
        ''' the element when the value equals that default, and a reader that finds no element keeps
        ''' False from this initializer. Changing one without the other would make a missing element
        ''' read differently from what the sender meant.
        ''' </summary>
        Private externalContingentManagementField As Boolean = False
        
        Private internalContingentField As Boolean = False
        
        Public Property ContactRequired() As Boolean
            Get
                Return Me.contactRequiredField
            End Get
            Set
                Me.contactRequiredField = value
            End Set
        End Property
        
        Public Property VariablePriceInput() As VariablePriceInput
            Get
                Return Me.variablePriceInputField
            End Get
            Set
                Me.variablePriceInputField = value
            End Set
        End Property
        
        Public Property MaxIssueQuantity() As ULong
            Get
                Return Me.maxIssueQuantityField
            End Get
            Set
                Me.maxIssueQuantityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MaxIssueQuantitySpecified() As Boolean
            Get
                Return Me.maxIssueQuantityFieldSpecified
            End Get
            Set
                Me.maxIssueQuantityFieldSpecified = value
            End Set
        End Property
        
        Public Property MinIssueQuantity() As ULong
            Get
                Return Me.minIssueQuantityField
            End Get
            Set
                Me.minIssueQuantityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MinIssueQuantitySpecified() As Boolean
            Get
                Return Me.minIssueQuantityFieldSpecified
            End Get
            Set
                Me.minIssueQuantityFieldSpecified = value
            End Set
        End Property
        
        Public Property IssueValidityPeriodId() As String
            Get
                Return Me.issueValidityPeriodIdField
            End Get
            Set
                Me.issueValidityPeriodIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property AdditionalProductItems() As AdditionalProductItemMapItem()
            Get
                Return Me.additionalProductItemsField
            End Get
            Set
                Me.additionalProductItemsField = value
            End Set
        End Property
        
        Public Property DefaultConsumerCategoryId() As String
            Get
                Return Me.defaultConsumerCategoryIdField
            End Get
            Set
                Me.defaultConsumerCategoryIdField = value
            End Set
        End Property
        
        Public Property DefaultPriceCategoryId() As String
            Get
                Return Me.defaultPriceCategoryIdField
            End Get
            Set
                Me.defaultPriceCategoryIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' True writes an ExternalContingentManagement element, and False writes nothing.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute(false)>  _
        Public Property ExternalContingentManagement() As Boolean
            Get
                Return Me.externalContingentManagementField
            End Get
            Set
                Me.externalContingentManagementField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Behaves like ExternalContingentManagement: only True is written, and a missing element
        ''' reads as False.
        ''' </summary>
        <System.ComponentModel.DefaultValueAttribute(false)>  _
        Public Property InternalContingent() As Boolean
            Get
                Return Me.internalContingentField
            End Get
            Set
                Me.internalContingentField = value
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Partial Public Class VariablePriceInput
        
        ''' <summary>
        ''' Holds the lower and upper Money bounds for a variable price. Nothing checks that min is
        ''' at most max, and a Nothing bound is omitted from the XML.
        ''' </summary>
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
    
End Namespace
