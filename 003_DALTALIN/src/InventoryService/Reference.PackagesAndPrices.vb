' Defines the data classes a web service client sends and receives as XML for catalog products,
' packages, ticket settings and calculated prices. Each class only holds private fields behind
' public properties and has no logic of its own. XmlSerializer reads and writes them by walking
' the public properties in declaration order, base class members first, so the order and
' attributes here decide the element layout on the wire. Map-like data travels as arrays of entry
' objects that pair a Key class with a Value class. Optional value-type elements use a Boolean
' property ending in Specified that the serializer reads and writes together with the value.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace InventoryService
    
    ''' <summary>
    ''' Serializable allows runtime serialization of instances, DebuggerStepThrough makes the
    ''' debugger step over these accessors, and XmlType puts the type in its XML namespace.
    ''' XmlSerializer needs a public parameterless constructor, which this class has only
    ''' implicitly, so adding a constructor with parameters must keep one without parameters. The
    ''' class is one entry of an additional-product map, a key object paired with a value object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class AdditionalProductItemMapItem
        
        ''' <summary>
        ''' The serializer writes this as a Key element and omits the element when it is Nothing;
        ''' reading an entry without a Key leaves it Nothing.
        ''' </summary>
        Private keyField As AdditionalProductItemMapItemKey
        
        ''' <summary>
        ''' Like the key, a Nothing value is simply not written, so an entry can come back with only
        ''' its key.
        ''' </summary>
        Private valueField As AdditionalProductItemMapItemValue
        
        Public Property Key() As AdditionalProductItemMapItemKey
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        Public Property Value() As AdditionalProductItemMapItemValue
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Composite lookup key made of two string ids. It does not override Equals or GetHashCode, so
    ''' two keys with the same ids are still different objects, and matching entries means comparing
    ''' both strings by hand. Nothing here stops two entries in one map from having equal keys;
    ''' duplicates round-trip unchanged.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class AdditionalProductItemMapItemKey
        
        ''' <summary>
        ''' A Nothing id is left out of the XML rather than sent as an empty element, so after
        ''' reading, Nothing and a missing element look the same.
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
    
    ''' <summary>
    ''' The extra wrapper level means the XML nests an AdditionalProductItem element inside the
    ''' Value element, not the item's fields directly.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class AdditionalProductItemMapItemValue
        
        Private additionalProductItemField As AdditionalProductItem
        
        Public Property AdditionalProductItem() As AdditionalProductItem
            Get
                Return Me.additionalProductItemField
            End Get
            Set
                Me.additionalProductItemField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes one additional product attached through the map above: its product id, how many,
    ''' its usage type, and per-category attributes and print masks.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class AdditionalProductItem
        
        Private productIdField As String
        
        ''' <summary>
        ''' ULong maps to an unsigned long XML value, so negative quantities cannot be represented.
        ''' With no Specified flag the element is always written, and an unset quantity goes out as
        ''' 0.
        ''' </summary>
        Private quantityField As ULong
        
        ''' <summary>
        ''' An enum value type is always serialized; when unset it holds the enum's zero value,
        ''' which the serializer must be able to map to a declared member or writing fails.
        ''' </summary>
        Private usageTypeField As AdditionalProductUsageEnum
        
        ''' <summary>
        ''' Always written because a Boolean cannot be Nothing and has no Specified flag; unset
        ''' means False on the wire.
        ''' </summary>
        Private issueOnSameTicketField As Boolean
        
        ''' <summary>
        ''' Arrays with XmlArrayItem are written as one wrapper element named after the property
        ''' with one child per item. A Nothing array omits the wrapper, while an empty array writes
        ''' an empty wrapper and reads back as an empty array.
        ''' </summary>
        Private consumerCategoryIdsField() As String
        
        Private attributesField() As Attribute
        
        Private printMaskMapField() As PrintMaskMapItem
        
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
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
        
        Public Property UsageType() As AdditionalProductUsageEnum
            Get
                Return Me.usageTypeField
            End Get
            Set
                Me.usageTypeField = value
            End Set
        End Property
        
        Public Property IssueOnSameTicket() As Boolean
            Get
                Return Me.issueOnSameTicketField
            End Get
            Set
                Me.issueOnSameTicketField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each id goes out as a CategoryId child element in a namespace other than this type's
        ''' own, so a reader matching on namespace must use that one. With IsNullable false, Nothing
        ''' entries inside the array are skipped rather than written as nil.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("CategoryId", Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property ConsumerCategoryIds() As String()
            Get
                Return Me.consumerCategoryIdsField
            End Get
            Set
                Me.consumerCategoryIdsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Attribute items also use the shared namespace given here, not the catalog namespace of
        ''' the surrounding type.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Attributes() As Attribute()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No namespace is given for these items, so they stay in this type's namespace, and each
        ''' child element is named PrintMaskMapItem.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property PrintMaskMap() As PrintMaskMapItem()
            Get
                Return Me.printMaskMapField
            End Get
            Set
                Me.printMaskMapField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One entry of the print mask map used both by additional products and by ticket products. It
    ''' pairs a multi-part key with a value naming a ticket medium and a print mask.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class PrintMaskMapItem
        
        ''' <summary>
        ''' Key and value are independent references; setting one does not create the other, and
        ''' either may be Nothing on both write and read.
        ''' </summary>
        Private keyField As PrintMaskMapItemKey
        
        Private valueField As PrintMaskMapItemValue
        
        Public Property Key() As PrintMaskMapItemKey
            Get
                Return Me.keyField
            End Get
            Set
                Me.keyField = value
            End Set
        End Property
        
        Public Property Value() As PrintMaskMapItemValue
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Selects a print mask by five parts at once: ticket media type, consumer category, price
    ''' category, attributes and print mask usage. Both enum parts are always written, even when
    ''' unset, because they have no Specified flag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class PrintMaskMapItemKey
        
        Private ticketMediaTypeField As TicketMediaTypeEnum
        
        Private consumerCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        ''' <summary>
        ''' An attribute array inside a key makes key comparison order-sensitive if done element by
        ''' element; no comparison is defined here, so any matching rule belongs to the consumer.
        ''' </summary>
        Private attributesField() As Attribute
        
        Private printMaskUsageField As PrintMaskUsageEnum
        
        Public Property TicketMediaType() As TicketMediaTypeEnum
            Get
                Return Me.ticketMediaTypeField
            End Get
            Set
                Me.ticketMediaTypeField = value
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
        
        <System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Attributes() As Attribute()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
        
        Public Property PrintMaskUsage() As PrintMaskUsageEnum
            Get
                Return Me.printMaskUsageField
            End Get
            Set
                Me.printMaskUsageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result side of a print mask entry: two string ids, each omitted from the XML when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class PrintMaskMapItemValue
        
        Private ticketMediaIdField As String
        
        Private printMaskIdField As String
        
        Public Property TicketMediaId() As String
            Get
                Return Me.ticketMediaIdField
            End Get
            Set
                Me.ticketMediaIdField = value
            End Set
        End Property
        
        Public Property PrintMaskId() As String
            Get
                Return Me.printMaskIdField
            End Get
            Set
                Me.printMaskIdField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Package of several products. Its elements follow every element inherited from
    ''' MerchandizeProduct, because the serializer writes base class members first.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class PackageProduct
        Inherits MerchandizeProduct
        
        ''' <summary>
        ''' Read and written only together with MinItemQuantitySpecified; for example,
        ''' MinItemQuantity = 3 with the flag False sends no MinItemQuantity element at all.
        ''' </summary>
        Private minItemQuantityField As ULong
        
        ''' <summary>
        ''' Backing store for the flag; reading XML that contains the element sets it to True, and
        ''' reading XML without it leaves it False with the quantity at 0.
        ''' </summary>
        Private minItemQuantityFieldSpecified As Boolean
        
        Private packageItemsField() As PackageItem
        
        Public Property MinItemQuantity() As ULong
            Get
                Return Me.minItemQuantityField
            End Get
            Set
                Me.minItemQuantityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML; XmlSerializer matches it to
        ''' MinItemQuantity by its name, so renaming either property breaks that link.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MinItemQuantitySpecified() As Boolean
            Get
                Return Me.minItemQuantityFieldSpecified
            End Get
            Set
                Me.minItemQuantityFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each package item is written as a PackageItem child inside a PackageItems wrapper, and
        ''' Nothing entries in the array are dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property PackageItems() As PackageItem()
            Get
                Return Me.packageItemsField
            End Get
            Set
                Me.packageItemsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One product inside a package, given as a fixed Quantity and optionally a VariablePackageItem
    ''' range. Both are kept side by side; nothing here chooses between them or checks them against
    ''' each other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class PackageItem
        
        Private productIdField As String
        
        ''' <summary>
        ''' Always written, so a package item that relies only on the variable range still sends a
        ''' Quantity, 0 when unset.
        ''' </summary>
        Private quantityField As ULong
        
        ''' <summary>
        ''' A Nothing range is omitted from the XML, which is how a fixed-only item is expressed.
        ''' </summary>
        Private variablePackageItemField As VariableQuantityInput
        
        Private consumerCategoryIdField As String
        
        Private attributesField() As Attribute
        
        ''' <summary>
        ''' SortOrder and SortOrderSpecified work as a pair: unless the flag is True, the value
        ''' stays off the wire and readers get 0 with the flag False.
        ''' </summary>
        Private sortOrderField As ULong
        
        Private sortOrderFieldSpecified As Boolean
        
        Public Property ProductId() As String
            Get
                Return Me.productIdField
            End Get
            Set
                Me.productIdField = value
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
        
        Public Property VariablePackageItem() As VariableQuantityInput
            Get
                Return Me.variablePackageItemField
            End Get
            Set
                Me.variablePackageItemField = value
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
        
        <System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Attributes() As Attribute()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unsigned, so order values start at 0; ties between items are not resolved here.
        ''' </summary>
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
    ''' Holds an optional lower and upper bound, each with its own Specified flag, so either bound
    ''' can be sent alone. No check ensures MinQuantity is at most MaxQuantity; for example, Min 5
    ''' and Max 2 both set are serialized as given.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class VariableQuantityInput
        
        ''' <summary>
        ''' Only written when MinQuantitySpecified is True; otherwise the bound is absent, not 0.
        ''' </summary>
        Private minQuantityField As ULong
        
        Private minQuantityFieldSpecified As Boolean
        
        ''' <summary>
        ''' Only written when MaxQuantitySpecified is True; an absent upper bound reads back as 0
        ''' with the flag False, so check the flag before using the value.
        ''' </summary>
        Private maxQuantityField As ULong
        
        Private maxQuantityFieldSpecified As Boolean
        
        Public Property MinQuantity() As ULong
            Get
                Return Me.minQuantityField
            End Get
            Set
                Me.minQuantityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MinQuantitySpecified() As Boolean
            Get
                Return Me.minQuantityFieldSpecified
            End Get
            Set
                Me.minQuantityFieldSpecified = value
            End Set
        End Property
        
        Public Property MaxQuantity() As ULong
            Get
                Return Me.maxQuantityField
            End Get
            Set
                Me.maxQuantityField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property MaxQuantitySpecified() As Boolean
            Get
                Return Me.maxQuantityFieldSpecified
            End Get
            Set
                Me.maxQuantityFieldSpecified = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' XmlInclude lets the serializer accept and produce ValidationProduct objects wherever
    ''' TicketProduct is declared, marking them with an xsi:type attribute. Adding further
    ''' subclasses needs another XmlInclude here, or serializing one through a TicketProduct
    ''' reference fails.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidationProduct))>  _
    Public Class TicketProduct
        Inherits MerchandizeProduct
        
        ''' <summary>
        ''' Coding, Printing, DepotPossible and PredatingPossible are plain Booleans that are always
        ''' written, so an unset one is sent as False rather than left out.
        ''' </summary>
        Private codingField As Boolean
        
        Private printingField As Boolean
        
        ''' <summary>
        ''' Always written; an unset value sends the enum's zero value.
        ''' </summary>
        Private photoRequiredField As NoOptionalMandatoryEnum
        
        Private depotPossibleField As Boolean
        
        Private predatingPossibleField As Boolean
        
        ''' <summary>
        ''' Default medium id as a plain string; no link to the print mask map entries is enforced.
        ''' </summary>
        Private defaultTicketMediaIdField As String
        
        ''' <summary>
        ''' Same entry type as on AdditionalProductItem, written inside a PrintMaskMap wrapper
        ''' element.
        ''' </summary>
        Private printMaskMapField() As PrintMaskMapItem
        
        Private validityCategoryIdField As String
        
        ''' <summary>
        ''' Sent only when ContactImageDeletionModeSpecified is True, so an unset mode is omitted
        ''' instead of going out as the enum's zero value.
        ''' </summary>
        Private contactImageDeletionModeField As ContactImageDeletionModeEnum
        
        Private contactImageDeletionModeFieldSpecified As Boolean
        
        ''' <summary>
        ''' Signed Integer, so the serializer accepts negative offsets; sent only when
        ''' ImageDeletionOffsetDaysSpecified is True.
        ''' </summary>
        Private imageDeletionOffsetDaysField As Integer
        
        Private imageDeletionOffsetDaysFieldSpecified As Boolean
        
        Private ticketDefinitionAssignmentsField() As TicketDefinitionAssignment
        
        Public Property Coding() As Boolean
            Get
                Return Me.codingField
            End Get
            Set
                Me.codingField = value
            End Set
        End Property
        
        Public Property Printing() As Boolean
            Get
                Return Me.printingField
            End Get
            Set
                Me.printingField = value
            End Set
        End Property
        
        Public Property PhotoRequired() As NoOptionalMandatoryEnum
            Get
                Return Me.photoRequiredField
            End Get
            Set
                Me.photoRequiredField = value
            End Set
        End Property
        
        Public Property DepotPossible() As Boolean
            Get
                Return Me.depotPossibleField
            End Get
            Set
                Me.depotPossibleField = value
            End Set
        End Property
        
        Public Property PredatingPossible() As Boolean
            Get
                Return Me.predatingPossibleField
            End Get
            Set
                Me.predatingPossibleField = value
            End Set
        End Property
        
        Public Property DefaultTicketMediaId() As String
            Get
                Return Me.defaultTicketMediaIdField
            End Get
            Set
                Me.defaultTicketMediaIdField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property PrintMaskMap() As PrintMaskMapItem()
            Get
                Return Me.printMaskMapField
            End Get
            Set
                Me.printMaskMapField = value
            End Set
        End Property
        
        Public Property ValidityCategoryId() As String
            Get
                Return Me.validityCategoryIdField
            End Get
            Set
                Me.validityCategoryIdField = value
            End Set
        End Property
        
        Public Property ContactImageDeletionMode() As ContactImageDeletionModeEnum
            Get
                Return Me.contactImageDeletionModeField
            End Get
            Set
                Me.contactImageDeletionModeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ContactImageDeletionModeSpecified() As Boolean
            Get
                Return Me.contactImageDeletionModeFieldSpecified
            End Get
            Set
                Me.contactImageDeletionModeFieldSpecified = value
            End Set
        End Property
        
        Public Property ImageDeletionOffsetDays() As Integer
            Get
                Return Me.imageDeletionOffsetDaysField
            End Get
            Set
                Me.imageDeletionOffsetDaysField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ImageDeletionOffsetDaysSpecified() As Boolean
            Get
                Return Me.imageDeletionOffsetDaysFieldSpecified
            End Get
            Set
                Me.imageDeletionOffsetDaysFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement on an array means no wrapper: each assignment is written as its own
        ''' TicketDefinitionAssignments element directly inside the product. An empty or Nothing
        ''' array therefore writes nothing, and both read back as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TicketDefinitionAssignments")>  _
        Public Property TicketDefinitionAssignments() As TicketDefinitionAssignment()
            Get
                Return Me.ticketDefinitionAssignmentsField
            End Get
            Set
                Me.ticketDefinitionAssignmentsField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Lives in a separate XML namespace from the catalog types, so the repeated assignment
    ''' elements carry that namespace. Each one links a ticket definition name to a consumer and
    ''' price category pair, with strings omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/eticketdata")>  _
    Public Class TicketDefinitionAssignment
        
        Private ticketDefinitionNameField As String
        
        Private consumerCategoryIdField As String
        
        Private priceCategoryIdField As String
        
        Public Property TicketDefinitionName() As String
            Get
                Return Me.ticketDefinitionNameField
            End Get
            Set
                Me.ticketDefinitionNameField = value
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
    End Class
    
    ''' <summary>
    ''' Extends TicketProduct, so its four elements come after all ticket and base product elements.
    ''' When held in a TicketProduct reference it is written with xsi:type, which the XmlInclude on
    ''' TicketProduct allows.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class ValidationProduct
        Inherits TicketProduct
        
        Private validationCodeField As String
        
        ''' <summary>
        ''' Always serialized, with the enum's zero value when unset.
        ''' </summary>
        Private validationTypeField As ValidationTypeEnum
        
        ''' <summary>
        ''' Decimal maps to an XML decimal and is always written; an unset value goes out as 0 and
        ''' cannot be told apart from a real 0.
        ''' </summary>
        Private validationValueField As Decimal
        
        ''' <summary>
        ''' Reference to the provider record; left out of the XML when Nothing.
        ''' </summary>
        Private validationProviderField As ValidationProvider
        
        Public Property ValidationCode() As String
            Get
                Return Me.validationCodeField
            End Get
            Set
                Me.validationCodeField = value
            End Set
        End Property
        
        Public Property ValidationType() As ValidationTypeEnum
            Get
                Return Me.validationTypeField
            End Get
            Set
                Me.validationTypeField = value
            End Set
        End Property
        
        Public Property ValidationValue() As Decimal
            Get
                Return Me.validationValueField
            End Get
            Set
                Me.validationValueField = value
            End Set
        End Property
        
        Public Property ValidationProvider() As ValidationProvider
            Get
                Return Me.validationProviderField
            End Get
            Set
                Me.validationProviderField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Provider record of an id, a name and an additional name, each string written only when not
    ''' Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class ValidationProvider
        
        Private idField As String
        
        Private nameField As String
        
        Private additionalNameField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property AdditionalName() As String
            Get
                Return Me.additionalNameField
            End Get
            Set
                Me.additionalNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Result of a price calculation, placed in the inventory messages namespace. It carries a base
    ''' price, a best price with the rule that produced it, the list of offers considered,
    ''' attributes and a duration, plus Success and an error message.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class CalculatedPrice
        
        ''' <summary>
        ''' Both prices are full Price objects that may carry different currencies or tax details;
        ''' nothing here compares or ties them together.
        ''' </summary>
        Private basePriceField As Price
        
        Private bestPriceField As Price
        
        ''' <summary>
        ''' May be Nothing even when BestPrice is set, and is then left out.
        ''' </summary>
        Private bestPriceRuleField As Rule
        
        ''' <summary>
        ''' Each offer is written as a CalculatedOffer child inside a CalculatedOffers wrapper;
        ''' Nothing entries are skipped.
        ''' </summary>
        Private calculatedOffersField() As CalculatedOffer
        
        Private attributesField() As Attribute
        
        ''' <summary>
        ''' Typed as Value, whose layout is defined elsewhere; it is omitted when Nothing.
        ''' </summary>
        Private calculatedDurationField As Value
        
        ''' <summary>
        ''' Always written, False when unset. It is independent of the error message, so both may be
        ''' set or both empty.
        ''' </summary>
        Private successField As Boolean
        
        ''' <summary>
        ''' Omitted from the XML when Nothing, so a successful result normally carries no message
        ''' element.
        ''' </summary>
        Private priceCalculationErrorMessageField As String
        
        Public Property BasePrice() As Price
            Get
                Return Me.basePriceField
            End Get
            Set
                Me.basePriceField = value
            End Set
        End Property
        
        Public Property BestPrice() As Price
            Get
                Return Me.bestPriceField
            End Get
            Set
                Me.bestPriceField = value
            End Set
        End Property
        
        Public Property BestPriceRule() As Rule
            Get
                Return Me.bestPriceRuleField
            End Get
            Set
                Me.bestPriceRuleField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property CalculatedOffers() As CalculatedOffer()
            Get
                Return Me.calculatedOffersField
            End Get
            Set
                Me.calculatedOffersField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Attributes() As Attribute()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
            End Set
        End Property
        
        Public Property CalculatedDuration() As Value
            Get
                Return Me.calculatedDurationField
            End Get
            Set
                Me.calculatedDurationField = value
            End Set
        End Property
        
        Public Property Success() As Boolean
            Get
                Return Me.successField
            End Get
            Set
                Me.successField = value
            End Set
        End Property
        
        Public Property PriceCalculationErrorMessage() As String
            Get
                Return Me.priceCalculationErrorMessageField
            End Get
            Set
                Me.priceCalculationErrorMessageField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Money amount with optional net and gross values, a currency, tax details and two flags. It
    ''' uses the tax rate namespace, distinct from the catalog and message namespaces.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commontaxratedata")>  _
    Public Class Price
        
        ''' <summary>
        ''' AmountNet and AmountGross are each sent only when their Specified flag is True. For
        ''' example, setting AmountGross to 12.50 but leaving AmountGrossSpecified False sends no
        ''' gross amount, and reading it yields 0 with the flag False.
        ''' </summary>
        Private amountNetField As Decimal
        
        Private amountNetFieldSpecified As Boolean
        
        Private amountGrossField As Decimal
        
        Private amountGrossFieldSpecified As Boolean
        
        ''' <summary>
        ''' Always serialized; an unset currency sends the enum's zero value.
        ''' </summary>
        Private currencyCodeField As CurrencyCodeEnum
        
        ''' <summary>
        ''' Written without a wrapper, as repeated TaxDetails elements directly inside the price;
        ''' Nothing and an empty array both write none.
        ''' </summary>
        Private taxDetailsField() As TaxDetail
        
        ''' <summary>
        ''' Sent only when CalculateFromPreviousAmountSpecified is True, so unset means absent
        ''' rather than False.
        ''' </summary>
        Private calculateFromPreviousAmountField As Boolean
        
        Private calculateFromPreviousAmountFieldSpecified As Boolean
        
        ''' <summary>
        ''' Unlike the amounts, this flag has no Specified pair and is always written, False when
        ''' unset.
        ''' </summary>
        Private netPriceField As Boolean
        
        Public Property AmountNet() As Decimal
            Get
                Return Me.amountNetField
            End Get
            Set
                Me.amountNetField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AmountNetSpecified() As Boolean
            Get
                Return Me.amountNetFieldSpecified
            End Get
            Set
                Me.amountNetFieldSpecified = value
            End Set
        End Property
        
        Public Property AmountGross() As Decimal
            Get
                Return Me.amountGrossField
            End Get
            Set
                Me.amountGrossField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property AmountGrossSpecified() As Boolean
            Get
                Return Me.amountGrossFieldSpecified
            End Get
            Set
                Me.amountGrossFieldSpecified = value
            End Set
        End Property
        
        Public Property CurrencyCode() As CurrencyCodeEnum
            Get
                Return Me.currencyCodeField
            End Get
            Set
                Me.currencyCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlElementAttribute("TaxDetails")>  _
        Public Property TaxDetails() As TaxDetail()
            Get
                Return Me.taxDetailsField
            End Get
            Set
                Me.taxDetailsField = value
            End Set
        End Property
        
        Public Property CalculateFromPreviousAmount() As Boolean
            Get
                Return Me.calculateFromPreviousAmountField
            End Get
            Set
                Me.calculateFromPreviousAmountField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CalculateFromPreviousAmountSpecified() As Boolean
            Get
                Return Me.calculateFromPreviousAmountFieldSpecified
            End Get
            Set
                Me.calculateFromPreviousAmountFieldSpecified = value
            End Set
        End Property
        
        Public Property NetPrice() As Boolean
            Get
                Return Me.netPriceField
            End Get
            Set
                Me.netPriceField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' One tax line of a price: a name, an optional rate value, an always-written amount, a short
    ''' name and an order key.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commontaxratedata")>  _
    Public Class TaxDetail
        
        Private nameField As String
        
        ''' <summary>
        ''' Written only when TaxValueSpecified is True; TaxAmount has no such flag and always goes
        ''' out, 0 when unset.
        ''' </summary>
        Private taxValueField As Decimal
        
        Private taxValueFieldSpecified As Boolean
        
        Private taxAmountField As Decimal
        
        Private taxShortNameField As String
        
        ''' <summary>
        ''' Stored as a String but typed as an XML integer, so the text travels unchanged and no
        ''' numeric range limit applies. Because it is text, comparing two values as strings sorts
        ''' "10" before "9".
        ''' </summary>
        Private sortOrderField As String
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property TaxValue() As Decimal
            Get
                Return Me.taxValueField
            End Get
            Set
                Me.taxValueField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property TaxValueSpecified() As Boolean
            Get
                Return Me.taxValueFieldSpecified
            End Get
            Set
                Me.taxValueFieldSpecified = value
            End Set
        End Property
        
        Public Property TaxAmount() As Decimal
            Get
                Return Me.taxAmountField
            End Get
            Set
                Me.taxAmountField = value
            End Set
        End Property
        
        Public Property TaxShortName() As String
            Get
                Return Me.taxShortNameField
            End Get
            Set
                Me.taxShortNameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType integer tells the serializer to treat the string as an XML integer value
        ''' instead of plain text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="integer")>  _
        Public Property SortOrder() As String
            Get
                Return Me.sortOrderField
            End Get
            Set
                Me.sortOrderField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Pricing rule: an id, a name and localized descriptions, used both for the best price and for
    ''' each offer.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class Rule
        
        Private idField As String
        
        Private nameField As String
        
        Private descriptionField() As LocalizedText
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Descriptions go inside a Description wrapper, each LocalizedText item in the common data
        ''' namespace; Nothing entries are dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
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
    ''' Pairs one offered price with the rule that produced it; either side is omitted from the XML
    ''' when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class CalculatedOffer
        
        Private offerPriceField As Price
        
        Private offerRuleField As Rule
        
        Public Property OfferPrice() As Price
            Get
                Return Me.offerPriceField
            End Get
            Set
                Me.offerPriceField = value
            End Set
        End Property
        
        Public Property OfferRule() As Rule
            Get
                Return Me.offerRuleField
            End Get
            Set
                Me.offerRuleField = value
            End Set
        End Property
    End Class
    
End Namespace
