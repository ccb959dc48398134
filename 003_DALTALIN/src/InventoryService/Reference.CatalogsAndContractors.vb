' Declares XML-serializable data classes for catalog and contractor records and for two response
' messages, all shaped for System.Xml.Serialization.XmlSerializer. Every property only stores and
' returns its backing field, so the attributes alone tell the serializer the element names, the
' namespaces, how arrays are wrapped and which optional values appear. The response classes hold
' arrays of Contractor and LocationDescriptor, a Contractor holds Currency and Address objects,
' and a Catalog holds PrintMask arrays next to its other catalog arrays. No class validates or
' copies anything, so any value a caller assigns, including Nothing or an empty array, goes into
' the XML as it is.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace InventoryService
    
    ''' <summary>
    ''' Holds one print mask: its identity, localized name and description, size, printer type and
    ''' item list. The XmlType attribute puts the type in the catalog-data namespace, while the Name
    ''' and Description items are moved to the common-data namespace by their own attributes. Both
    ''' must keep matching the schema when either changes. DebuggerStepThrough makes the debugger
    ''' step over these accessors rather than into them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class PrintMask
        
        ''' <summary>
        ''' Stays Nothing until it is set or read from XML, and while it is Nothing the serializer
        ''' writes no Id element.
        ''' </summary>
        Private idField As String
        
        Private nameField() As LocalizedText
        
        Private basePrintMaskField As String
        
        Private descriptionField() As LocalizedText
        
        ''' <summary>
        ''' Width and Height are Decimal with no Specified companion, so they are always written,
        ''' and input that lacks them leaves 0.
        ''' </summary>
        Private widthField As Decimal
        
        Private heightField As Decimal
        
        Private printerTypeField As String
        
        Private printMaskItemsField() As PrintMaskItem
        
        ''' <summary>
        ''' With no Specified flag, Active is always serialized, and a missing element on input
        ''' reads back as False.
        ''' </summary>
        Private activeField As Boolean
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a Name wrapper element with one LocalizedText child per entry, the children
        ''' in the common-data namespace. IsNullable false means a Nothing entry is not written as
        ''' an xsi:nil element, and a Nothing array leaves out the wrapper entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Name() As LocalizedText()
            Get
                ' Returns the stored array itself, so changing its elements through this getter
                ' changes this PrintMask.
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A plain string; nothing here resolves it to another PrintMask object or checks that such
        ''' a mask exists.
        ''' </summary>
        Public Property BasePrintMask() As String
            Get
                Return Me.basePrintMaskField
            End Get
            Set
                Me.basePrintMaskField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property Width() As Decimal
            Get
                Return Me.widthField
            End Get
            Set
                Me.widthField = value
            End Set
        End Property
        
        Public Property Height() As Decimal
            Get
                Return Me.heightField
            End Get
            Set
                Me.heightField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Free text, passed through without any check against known printer kinds.
        ''' </summary>
        Public Property PrinterType() As String
            Get
                Return Me.printerTypeField
            End Get
            Set
                Me.printerTypeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No namespace argument, so each item stays in this class's namespace and is named
        ''' PrintMaskItem after its type.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property PrintMaskItems() As PrintMaskItem()
            Get
                Return Me.printMaskItemsField
            End Get
            Set
                Me.printMaskItemsField = value
            End Set
        End Property
        
        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Gathers every array that makes up one catalog, plus the SwissTaxCalculationMode switch. Most
    ''' arrays are wrapped. Products, print masks, ticket media and price lists keep their items in
    ''' the catalog-data namespace, while attribute types, time periods and the four category lists
    ''' move their items to the common-catalog namespace. TaxModels and Taxes are unwrapped
    ''' repeating elements instead.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class Catalog
        
        ''' <summary>
        ''' No Specified flag, so the switch is always written and reads back as False when absent.
        ''' </summary>
        Private swissTaxCalculationModeField As Boolean
        
        ''' <summary>
        ''' Products and ReferencedProducts share the Product type but are separate wrapper
        ''' elements, so nothing here stops the same product from showing up in both.
        ''' </summary>
        Private productsField() As Product
        
        Private referencedProductsField() As Product
        
        Private printMasksField() As PrintMask
        
        Private ticketMediasField() As TicketMedia
        
        Private attributeTypesField() As AttributeType
        
        Private timePeriodsField() As TimePeriod
        
        ''' <summary>
        ''' The four Category arrays differ only in their property and wrapper names, because all of
        ''' their items share one type.
        ''' </summary>
        Private consumerCategoriesField() As Category
        
        Private productCategoriesField() As Category
        
        Private validityCategoriesField() As Category
        
        Private priceCategoriesField() As Category
        
        Private priceListsField() As PriceList
        
        Private taxModelsField() As TaxModel
        
        Private taxesField() As Tax
        
        Public Property SwissTaxCalculationMode() As Boolean
            Get
                Return Me.swissTaxCalculationModeField
            End Get
            Set
                Me.swissTaxCalculationModeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Wrapped: a Products element holding one Product child per non-Nothing entry, in array
        ''' order.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property Products() As Product()
            Get
                Return Me.productsField
            End Get
            Set
                Me.productsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property ReferencedProducts() As Product()
            Get
                Return Me.referencedProductsField
            End Get
            Set
                Me.referencedProductsField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property PrintMasks() As PrintMask()
            Get
                Return Me.printMasksField
            End Get
            Set
                Me.printMasksField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property TicketMedias() As TicketMedia()
            Get
                Return Me.ticketMediasField
            End Get
            Set
                Me.ticketMediasField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property AttributeTypes() As AttributeType()
            Get
                Return Me.attributeTypesField
            End Get
            Set
                Me.attributeTypesField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property TimePeriods() As TimePeriod()
            Get
                Return Me.timePeriodsField
            End Get
            Set
                Me.timePeriodsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each entry is written as a Category element in the common-catalog namespace, so a reader
        ''' tells consumer, product, validity and price categories apart only by the enclosing
        ''' wrapper.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property ConsumerCategories() As Category()
            Get
                Return Me.consumerCategoriesField
            End Get
            Set
                Me.consumerCategoriesField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property ProductCategories() As Category()
            Get
                Return Me.productCategoriesField
            End Get
            Set
                Me.productCategoriesField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property ValidityCategories() As Category()
            Get
                Return Me.validityCategoriesField
            End Get
            Set
                Me.validityCategoriesField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property PriceCategories() As Category()
            Get
                Return Me.priceCategoriesField
            End Get
            Set
                Me.priceCategoriesField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property PriceLists() As PriceList()
            Get
                Return Me.priceListsField
            End Get
            Set
                Me.priceListsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' XmlElement in place of XmlArrayItem drops the wrapper, so each TaxModel is written
        ''' directly under Catalog as its own TaxModels element. For example, two entries give two
        ''' sibling TaxModels elements, and a Nothing array gives none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TaxModels")>  _
        Public Property TaxModels() As TaxModel()
            Get
                Return Me.taxModelsField
            End Get
            Set
                Me.taxModelsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same unwrapped form as TaxModels, with each Tax written as a Taxes element, one per
        ''' entry, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Taxes")>  _
        Public Property Taxes() As Tax()
            Get
                Return Me.taxesField
            End Get
            Set
                Me.taxesField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Abstract base for access-location records. It cannot be instantiated, so XML input must name
    ''' a concrete subtype. The XmlInclude attributes register four subclasses with the serializer,
    ''' which writes an xsi:type attribute on each element and reads it back to pick the class. A
    ''' new subclass without its own XmlInclude here makes the serializer fail with an
    ''' unexpected-type error.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CarParkDescriptor)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AreaDescriptor)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CheckpointDescriptor)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GateDescriptor))>  _
    Public MustInherit Class LocationDescriptor
        
        ''' <summary>
        ''' Shared by every subclass. Subclass elements are written after these base elements.
        ''' </summary>
        Private idField As String
        
        Private nameField() As LocalizedText
        
        Private descriptionField() As LocalizedText
        
        ''' <summary>
        ''' A single nested object rather than an array. A Nothing value leaves out the
        ''' GeoCoordinate element.
        ''' </summary>
        Private geoCoordinateField As GeoCoordinate
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Name() As LocalizedText()
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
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
        ''' Returns the stored reference, so editing the returned object changes this descriptor's
        ''' coordinate.
        ''' </summary>
        Public Property GeoCoordinate() As GeoCoordinate
            Get
                Return Me.geoCoordinateField
            End Get
            Set
                Me.geoCoordinateField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Concrete location kind that adds only a car park number. Its Id, Name, Description and
    ''' GeoCoordinate come from LocationDescriptor, and in the XML its CarParkNumber element comes
    ''' after the inherited ones.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class CarParkDescriptor
        Inherits LocationDescriptor
        
        ''' <summary>
        ''' Kept as a String, so leading zeros and letters are preserved as sent.
        ''' </summary>
        Private carParkNumberField As String
        
        Public Property CarParkNumber() As String
            Get
                Return Me.carParkNumberField
            End Get
            Set
                Me.carParkNumberField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Postal address in the common-catalog namespace, used as the item type of
    ''' Contractor.Addresses. It has four free text lines, city, zip code, region name and an
    ''' optional country code. Position is a Long with no Specified flag, so it is always written
    ''' and reads back as 0 when missing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class Address
        
        Private idField As String
        
        Private positionField As Long
        
        Private address1stLineField As String
        
        Private address2ndLineField As String
        
        Private address3rdLineField As String
        
        Private address4thLineField As String
        
        Private cityField As String
        
        Private zipCodeField As String
        
        ''' <summary>
        ''' Enum fields cannot be Nothing, so the paired countryCodeFieldSpecified flag is the only
        ''' way to mark the code as absent.
        ''' </summary>
        Private countryCodeField As CountryCodeEnum
        
        Private countryCodeFieldSpecified As Boolean
        
        Private regionNameField As String
        
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        Public Property Position() As Long
            Get
                Return Me.positionField
            End Get
            Set
                Me.positionField = value
            End Set
        End Property
        
        Public Property Address1stLine() As String
            Get
                Return Me.address1stLineField
            End Get
            Set
                Me.address1stLineField = value
            End Set
        End Property
        
        Public Property Address2ndLine() As String
            Get
                Return Me.address2ndLineField
            End Get
            Set
                Me.address2ndLineField = value
            End Set
        End Property
        
        Public Property Address3rdLine() As String
            Get
                Return Me.address3rdLineField
            End Get
            Set
                Me.address3rdLineField = value
            End Set
        End Property
        
        Public Property Address4thLine() As String
            Get
                Return Me.address4thLineField
            End Get
            Set
                Me.address4thLineField = value
            End Set
        End Property
        
        Public Property City() As String
            Get
                Return Me.cityField
            End Get
            Set
                Me.cityField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A String rather than a number, so leading zeros and letter codes survive a round trip.
        ''' </summary>
        Public Property ZipCode() As String
            Get
                Return Me.zipCodeField
            End Get
            Set
                Me.zipCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Setting this alone does not put it in the XML: CountryCodeSpecified must also be True.
        ''' For example, a CountryCode that is set while the flag stays False produces an Address
        ''' with no CountryCode element.
        ''' </summary>
        Public Property CountryCode() As CountryCodeEnum
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The serializer pairs this with CountryCode by its name: on output it writes CountryCode
        ''' only when the flag is True, and on input it sets the flag True when the element is
        ''' present. XmlIgnore keeps the flag itself out of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountryCodeSpecified() As Boolean
            Get
                Return Me.countryCodeFieldSpecified
            End Get
            Set
                Me.countryCodeFieldSpecified = value
            End Set
        End Property
        
        Public Property RegionName() As String
            Get
                Return Me.regionNameField
            End Get
            Set
                Me.regionNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Describes one currency: its code, rounding rule and precision, main and fractional names,
    ''' and three optional numbers guarded by Specified flags. CurrencyCode, RoundingRule and
    ''' RoundingPrecision have no flags and are always written, falling back to 0 or the enum's 0
    ''' value when absent on input.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class Currency
        
        Private currencyCodeField As CurrencyCodeEnum
        
        Private roundingRuleField As RoundingRuleEnum
        
        ''' <summary>
        ''' Decimal keeps the precision as an exact base-ten value, so a precision such as 0.05 is
        ''' stored without binary rounding error.
        ''' </summary>
        Private roundingPrecisionField As Decimal
        
        Private currency1Field As String
        
        Private fractionalCurrencyField As String
        
        ''' <summary>
        ''' An Integer with a Specified flag, so an explicit 0 and a missing value stay distinct in
        ''' the XML.
        ''' </summary>
        Private digitsAfterDecimalPointField As Integer
        
        Private digitsAfterDecimalPointFieldSpecified As Boolean
        
        Private fractionalUnitField As Integer
        
        Private fractionalUnitFieldSpecified As Boolean
        
        ''' <summary>
        ''' Unsigned 64-bit, so it cannot hold a negative value, and the serializer treats it as an
        ''' unsignedLong.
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
        
        Public Property RoundingRule() As RoundingRuleEnum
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
        ''' The XML element is named Currency while the property is Currency1, so code must use
        ''' Currency1 and documents must use Currency.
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
        
        ''' <summary>
        ''' Returns the stored value even while DigitsAfterDecimalPointSpecified is False, so check
        ''' the flag before trusting a 0 read here.
        ''' </summary>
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
        
        ''' <summary>
        ''' Same optional pattern: FractionalUnitSpecified decides whether this number is written at
        ''' all.
        ''' </summary>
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
        
        ''' <summary>
        ''' A value stored here is left out of the output while ForeignCurrencyIndexSpecified is
        ''' False.
        ''' </summary>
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
    ''' Full contractor record and the item type of GetContractorsResponse.ContractorList. It holds
    ''' names, language and currency settings, supported chips and manufacturers, addresses, season
    ''' dates, and permission and implementation settings. Five value-type members are optional
    ''' through Specified flags. DefaultLanguageCode, NetPrices, Implementation and
    ''' ETicketingEnabled have no flag and are always written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class Contractor
        
        Private idField As String
        
        Private nameField() As LocalizedText
        
        Private descriptionField() As LocalizedText
        
        Private defaultLanguageCodeField As LanguageCodeEnum
        
        ''' <summary>
        ''' Nothing here checks that the default currency also appears among SupportedCurrencies;
        ''' the two are stored independently.
        ''' </summary>
        Private defaultCurrencyField As Currency
        
        ''' <summary>
        ''' An array of enum values, written as LanguageCode elements inside the SupportedLanguages
        ''' wrapper.
        ''' </summary>
        Private supportedLanguagesField() As LanguageCodeEnum
        
        Private supportedCurrenciesField() As Currency
        
        Private supportedChipIdsField() As String
        
        Private supportedManufacturersField() As String
        
        Private addressesField() As Address
        
        Private seasonStartDateField As System.DateTime
        
        Private seasonStartDateFieldSpecified As Boolean
        
        Private seasonEndDateField As System.DateTime
        
        Private seasonEndDateFieldSpecified As Boolean
        
        Private defaultCalculationRuleField As CalculationCodeEnum
        
        Private defaultCalculationRuleFieldSpecified As Boolean
        
        Private permissionPluginInfoField As String
        
        Private companyIdField As String
        
        Private createPermissionRequiredForContractorSystemField As Boolean
        
        Private createPermissionRequiredForContractorSystemFieldSpecified As Boolean
        
        Private timezoneField As String
        
        Private netPricesField As Boolean
        
        Private implementationField As ImplementationEnum
        
        Private implementationSubTypeField As ImplementationSubTypeEnum
        
        Private implementationSubTypeFieldSpecified As Boolean
        
        Private eTicketingEnabledField As Boolean
        
        ''' <summary>
        ''' A plain string. CatalogInfo.ContractorId holds a string of the same kind, but nothing
        ''' here links the two.
        ''' </summary>
        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Name() As LocalizedText()
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property Description() As LocalizedText()
            Get
                Return Me.descriptionField
            End Get
            Set
                Me.descriptionField = value
            End Set
        End Property
        
        Public Property DefaultLanguageCode() As LanguageCodeEnum
            Get
                Return Me.defaultLanguageCodeField
            End Get
            Set
                Me.defaultLanguageCodeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as one nested Currency element with the full Currency layout, and left out when
        ''' Nothing.
        ''' </summary>
        Public Property DefaultCurrency() As Currency
            Get
                Return Me.defaultCurrencyField
            End Get
            Set
                Me.defaultCurrencyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Items are renamed LanguageCode instead of taking the enum's type name and are written as
        ''' the enum member's XML text. A value outside the enum's defined members cannot be
        ''' serialized and makes the serializer throw.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("LanguageCode", IsNullable:=false)>  _
        Public Property SupportedLanguages() As LanguageCodeEnum()
            Get
                Return Me.supportedLanguagesField
            End Get
            Set
                Me.supportedLanguagesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each entry carries its own Specified flags, so optional Currency values must be flagged
        ''' per item.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute(IsNullable:=false)>  _
        Public Property SupportedCurrencies() As Currency()
            Get
                Return Me.supportedCurrenciesField
            End Get
            Set
                Me.supportedCurrenciesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Each chip id becomes a ChipId element in the common-data namespace, and the strings are
        ''' passed through unchanged.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("ChipId", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property SupportedChipIds() As String()
            Get
                Return Me.supportedChipIdsField
            End Get
            Set
                Me.supportedChipIdsField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Items are named FlexSpaceManufacturer in the common-data namespace, independent of the
        ''' property name.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("FlexSpaceManufacturer", [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commondata", IsNullable:=false)>  _
        Public Property SupportedManufacturers() As String()
            Get
                Return Me.supportedManufacturersField
            End Get
            Set
                Me.supportedManufacturersField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Items go in the common-catalog namespace, matching the XmlType declared on Address.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Addresses() As Address()
            Get
                Return Me.addressesField
            End Get
            Set
                Me.addressesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' DataType date writes only the calendar date in yyyy-MM-dd form and drops the time part.
        ''' For example, 13:30 on some day reads back as 00:00 of that same day.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property SeasonStartDate() As System.DateTime
            Get
                Return Me.seasonStartDateField
            End Get
            Set
                Me.seasonStartDateField = value
            End Set
        End Property
        
        ''' <summary>
        ''' While this is False, no SeasonStartDate element is written and the stored date is
        ''' ignored, so an unset start is never sent as DateTime.MinValue.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SeasonStartDateSpecified() As Boolean
            Get
                Return Me.seasonStartDateFieldSpecified
            End Get
            Set
                Me.seasonStartDateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Same date-only form as SeasonStartDate; nothing here checks that the end falls on or
        ''' after the start.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property SeasonEndDate() As System.DateTime
            Get
                Return Me.seasonEndDateField
            End Get
            Set
                Me.seasonEndDateField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property SeasonEndDateSpecified() As Boolean
            Get
                Return Me.seasonEndDateFieldSpecified
            End Get
            Set
                Me.seasonEndDateFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' An enum guarded by a Specified flag, so unlike Implementation this rule may be missing
        ''' from the XML.
        ''' </summary>
        Public Property DefaultCalculationRule() As CalculationCodeEnum
            Get
                Return Me.defaultCalculationRuleField
            End Get
            Set
                Me.defaultCalculationRuleField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property DefaultCalculationRuleSpecified() As Boolean
            Get
                Return Me.defaultCalculationRuleFieldSpecified
            End Get
            Set
                Me.defaultCalculationRuleFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' Opaque text stored and returned as it is, with no parsing here.
        ''' </summary>
        Public Property PermissionPluginInfo() As String
            Get
                Return Me.permissionPluginInfoField
            End Get
            Set
                Me.permissionPluginInfoField = value
            End Set
        End Property
        
        Public Property CompanyId() As String
            Get
                Return Me.companyIdField
            End Get
            Set
                Me.companyIdField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With its Specified flag the XML can express three states: absent, true and false. Code
        ''' that reads only this property sees absent as False.
        ''' </summary>
        Public Property CreatePermissionRequiredForContractorSystem() As Boolean
            Get
                Return Me.createPermissionRequiredForContractorSystemField
            End Get
            Set
                Me.createPermissionRequiredForContractorSystemField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CreatePermissionRequiredForContractorSystemSpecified() As Boolean
            Get
                Return Me.createPermissionRequiredForContractorSystemFieldSpecified
            End Get
            Set
                Me.createPermissionRequiredForContractorSystemFieldSpecified = value
            End Set
        End Property
        
        ''' <summary>
        ''' A free string; no time-zone lookup or format check happens here.
        ''' </summary>
        Public Property Timezone() As String
            Get
                Return Me.timezoneField
            End Get
            Set
                Me.timezoneField = value
            End Set
        End Property
        
        Public Property NetPrices() As Boolean
            Get
                Return Me.netPricesField
            End Get
            Set
                Me.netPricesField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Always written, unlike ImplementationSubType, which depends on its Specified flag. A
        ''' missing Implementation element reads back as the enum's 0 value.
        ''' </summary>
        Public Property Implementation() As ImplementationEnum
            Get
                Return Me.implementationField
            End Get
            Set
                Me.implementationField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written only when ImplementationSubTypeSpecified is True, so set both together when
        ''' building a Contractor.
        ''' </summary>
        Public Property ImplementationSubType() As ImplementationSubTypeEnum
            Get
                Return Me.implementationSubTypeField
            End Get
            Set
                Me.implementationSubTypeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ImplementationSubTypeSpecified() As Boolean
            Get
                Return Me.implementationSubTypeFieldSpecified
            End Get
            Set
                Me.implementationSubTypeFieldSpecified = value
            End Set
        End Property
        
        Public Property ETicketingEnabled() As Boolean
            Get
                Return Me.eTicketingEnabledField
            End Get
            Set
                Me.eTicketingEnabledField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Holds two optional filter values in the inventory-messages namespace, with the same
    ''' CountryCode, CountryCodeSpecified and RegionName shape as Address. With the flag left False
    ''' and RegionName left Nothing, it serializes to an element with no children.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class ContractorSearchCriteria
        
        Private countryCodeField As CountryCodeEnum
        
        Private countryCodeFieldSpecified As Boolean
        
        Private regionNameField As String
        
        ''' <summary>
        ''' Ignored on output unless CountryCodeSpecified is also set to True.
        ''' </summary>
        Public Property CountryCode() As CountryCodeEnum
            Get
                Return Me.countryCodeField
            End Get
            Set
                Me.countryCodeField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property CountryCodeSpecified() As Boolean
            Get
                Return Me.countryCodeFieldSpecified
            End Get
            Set
                Me.countryCodeFieldSpecified = value
            End Set
        End Property
        
        Public Property RegionName() As String
            Get
                Return Me.regionNameField
            End Get
            Set
                Me.regionNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Short catalog summary made of four strings. ContractorId is a plain string rather than a
    ''' Contractor object, so nothing here resolves it to a Contractor.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class CatalogInfo
        
        Private catalogIdField As String
        
        Private contractorIdField As String
        
        Private nameField As String
        
        Private shortNameField As String
        
        ''' <summary>
        ''' CatalogId and ContractorId are each written as their own element, and each is left out
        ''' while Nothing.
        ''' </summary>
        Public Property CatalogId() As String
            Get
                Return Me.catalogIdField
            End Get
            Set
                Me.catalogIdField = value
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
        
        Public Property Name() As String
            Get
                Return Me.nameField
            End Get
            Set
                Me.nameField = value
            End Set
        End Property
        
        Public Property ShortName() As String
            Get
                Return Me.shortNameField
            End Get
            Set
                Me.shortNameField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' AnonymousType true makes the serializer treat this class as the inline type of its element
    ''' rather than as a named schema type. The wrapper stays in the inventory-messages namespace,
    ''' while the Contractor children are placed in the catalog-data namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetContractorsResponse
        
        Private contractorListField() As Contractor
        
        ''' <summary>
        ''' A Nothing array leaves out the ContractorList wrapper, while an empty array writes an
        ''' empty one. On input these come back as Nothing and as an empty array, so readers should
        ''' handle both.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata", IsNullable:=false)>  _
        Public Property ContractorList() As Contractor()
            Get
                ' Returns the stored array. Because .NET arrays cannot grow, adding a contractor
                ' means assigning a new, longer array.
                Return Me.contractorListField
            End Get
            Set
                Me.contractorListField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Response that carries the access locations of a contractor as a list whose entries may be
    ''' different LocationDescriptor subclasses.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/inventorymsgs")>  _
    Public Class GetAccessLocationsOfContractorResponse
        
        Private locationDescriptorListField() As LocationDescriptor
        
        ''' <summary>
        ''' Items are declared as the abstract base, so each child element is named
        ''' LocationDescriptor and carries an xsi:type naming its concrete class, such as
        ''' CarParkDescriptor. The XmlInclude list on LocationDescriptor is what makes this
        ''' possible.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata", IsNullable:=false)>  _
        Public Property LocationDescriptorList() As LocationDescriptor()
            Get
                ' Entries may be of different concrete types, so test each one with TypeOf ... Is
                ' before reading subclass members such as CarParkNumber.
                Return Me.locationDescriptorListField
            End Get
            Set
                Me.locationDescriptorListField = value
            End Set
        End Property
    End Class
    
End Namespace
