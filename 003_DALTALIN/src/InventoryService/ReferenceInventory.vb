' Holds the plain data objects that XmlSerializer reads and writes as XML for tax rates, tax
' models, price lists, consumer categories and time periods. Each property only stores and returns
' a private backing field, with no checks, so every range and consistency rule belongs to the code
' that fills or reads these objects. Objects relate in two ways. Some hold others directly: a Tax
' holds its TaxRate array and a PriceList holds its items and day caps. Others point by id
' strings: a PriceListItem names a time period, and the Or, And and Not nodes name other periods.
' Optional value-type members are paired with an XmlIgnore Specified flag that must be True for
' the element to be written, and the Category and TimePeriod hierarchies use XmlInclude so that
' derived objects travel with an xsi:type marker and come back as the right subclass.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace InventoryService

    ''' <summary>
    ''' One rate of a tax, placed by XmlType in the common tax-rate data namespace. Serializable
    ''' also allows runtime field-based serialization, and DebuggerStepThrough makes the debugger
    ''' step over these accessors. None of the value-type members here has a Specified flag, so
    ''' Type, Value, ValidFrom and TaxRateCountryCode are always written, even on an object whose
    ''' fields were never assigned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commontaxratedata")>  _
    Public Class TaxRate

        ''' <summary>
        ''' An enum field starts at numeric zero. If TaxRateType has no member with that value,
        ''' writing an unassigned TaxRate fails, because XmlSerializer cannot name the value.
        ''' </summary>
        Private typeField As TaxRateType

        ''' <summary>
        ''' Written through XmlConvert with invariant formatting, so 7.7 appears as 7.7 whatever the
        ''' machine's culture. The scale of the Decimal is kept as given.
        ''' </summary>
        Private valueField As Decimal

        Private validFromField As Date

        Private taxRateCountryCodeField As TaxRateCountryCodeEnum

        ''' <summary>
        ''' A Nothing string is left out of the XML on write, and stays Nothing after reading when
        ''' the element is absent.
        ''' </summary>
        Private fiscalIdField As String

        Public Property Type() As TaxRateType
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property

        Public Property Value() As Decimal
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property

        ''' <summary>
        ''' DataType date makes the serializer write only the calendar date, so any time of day
        ''' stored in the field is dropped. An unassigned field holds Date.MinValue and is written
        ''' as 0001-01-01.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ValidFrom() As Date
            Get
                Return Me.validFromField
            End Get
            Set
                Me.validFromField = value
            End Set
        End Property

        ''' <summary>
        ''' Always written, like Type. Give it a defined enum value before serializing, for the same
        ''' reason as the Type field.
        ''' </summary>
        Public Property TaxRateCountryCode() As TaxRateCountryCodeEnum
            Get
                Return Me.taxRateCountryCodeField
            End Get
            Set
                Me.taxRateCountryCodeField = value
            End Set
        End Property

        Public Property FiscalId() As String
            Get
                Return Me.fiscalIdField
            End Get
            Set
                Me.fiscalIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A tax with localized names and its dated rates. The rates are carried inline rather than by
    ''' id, so one Tax object holds its own TaxRate array, and the same TaxRate instance placed in
    ''' two taxes is written twice.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commontaxratedata")>  _
    Public Class Tax

        ''' <summary>
        ''' Id and ExternalId are independent strings. Nothing here keeps them unique or ties one to
        ''' the other.
        ''' </summary>
        Private idField As String

        Private externalIdField As String

        Private shortNameField As String

        ''' <summary>
        ''' May be Nothing or empty. Readers of Name must handle both before picking a language
        ''' entry.
        ''' </summary>
        Private nameField() As LocalizedText

        Private activeField As Boolean

        Private taxRatesField() As TaxRate

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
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

        Public Property ShortName() As String
            Get
                Return Me.shortNameField
            End Get
            Set
                Me.shortNameField = value
            End Set
        End Property

        ''' <summary>
        ''' Written as a Name wrapper element holding one child per LocalizedText, with the children
        ''' in the common data namespace rather than this class's namespace. IsNullable False means
        ''' entries are not written as xsi:nil elements. A zero-length array still gives an empty
        ''' wrapper, while Nothing omits the wrapper.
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
        ''' A plain Boolean with no Specified flag, so False is written explicitly and cannot be
        ''' told apart from "not sent" after reading.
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
        ''' XmlElement on an array drops the wrapper, so each rate is a separate TaxRates element
        ''' directly inside the Tax; three rates give three sibling TaxRates elements. IsNullable
        ''' True writes a Nothing entry as an element marked xsi:nil instead of skipping it. On read
        ''' the array is rebuilt from all sibling elements and stays Nothing when there are none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TaxRates", IsNullable:=true)>  _
        Public Property TaxRates() As TaxRate()
            Get
                Return Me.taxRatesField
            End Get
            Set
                Me.taxRatesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Pairs a tax short name with a position. It refers to a tax by short-name text rather than
    ''' holding a Tax object, so renaming a tax's ShortName leaves any such entry pointing at the
    ''' old text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commontaxratedata")>  _
    Public Class OrderedTaxShortName

        Private taxShortNameField As String

        Private sortOrderField As String

        Public Property TaxShortName() As String
            Get
                Return Me.taxShortNameField
            End Get
            Set
                Me.taxShortNameField = value
            End Set
        End Property

        ''' <summary>
        ''' Kept as a String because XmlSerializer maps the schema positiveInteger type to text.
        ''' These accessors write the value unchanged and do not check it, so callers must supply
        ''' digits for a number of at least 1. Sorting on the raw strings puts "10" before "2", so
        ''' convert before ordering.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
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
    ''' Groups taxes by short name. CalculateFromPreviousAmount is carried only as a flag; no tax
    ''' arithmetic happens in these classes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commontaxratedata")>  _
    Public Class TaxModel

        Private idField As String

        Private shortNameField As String

        Private externalIdField As String

        Private activeField As Boolean

        Private calculateFromPreviousAmountField As Boolean

        ''' <summary>
        ''' The array order is written and read back as is. Any ordering by each entry's SortOrder
        ''' is left to the code that uses the model.
        ''' </summary>
        Private taxShortNamesField() As OrderedTaxShortName

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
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

        Public Property ExternalId() As String
            Get
                Return Me.externalIdField
            End Get
            Set
                Me.externalIdField = value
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

        ''' <summary>
        ''' Always written, with False as the default for a new object.
        ''' </summary>
        Public Property CalculateFromPreviousAmount() As Boolean
            Get
                Return Me.calculateFromPreviousAmountField
            End Get
            Set
                Me.calculateFromPreviousAmountField = value
            End Set
        End Property

        ''' <summary>
        ''' Like TaxRates, this array has no wrapper: each entry is its own TaxShortNames element
        ''' inside the TaxModel. Because IsNullable is not set, a Nothing entry is skipped rather
        ''' than written as xsi:nil.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("TaxShortNames")>  _
        Public Property TaxShortNames() As OrderedTaxShortName()
            Get
                Return Me.taxShortNamesField
            End Get
            Set
                Me.taxShortNamesField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A maximum price paired with a count of days. It is attached to a PriceList through that
    ''' list's PriceListDaysMax array, in the catalog data namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class PriceListDaysMax

        ''' <summary>
        ''' ULong maps to xs:unsignedLong, so a negative day count cannot be stored. Zero is the
        ''' default and is always written, since there is no Specified flag.
        ''' </summary>
        Private daysField As ULong

        ''' <summary>
        ''' A Nothing reference is omitted on write. After reading, check MaxPrice for Nothing
        ''' before using it.
        ''' </summary>
        Private maxPriceField As Money

        Public Property Days() As ULong
            Get
                Return Me.daysField
            End Get
            Set
                Me.daysField = value
            End Set
        End Property

        Public Property MaxPrice() As Money
            Get
                Return Me.maxPriceField
            End Get
            Set
                Me.maxPriceField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One priced entry of a PriceList. It names its time period and related entries by id strings,
    ''' and keeps only Quantity optional through QuantitySpecified. Priority and IsTemplate are
    ''' always written, and the Value-typed members are omitted when Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class PriceListItem

        ''' <summary>
        ''' Always written as xs:unsignedLong. Two items with equal Priority are not told apart by
        ''' anything in this class.
        ''' </summary>
        Private priorityField As ULong

        ''' <summary>
        ''' Holds the Id of a TimePeriod object rather than the object itself. Changing a period's
        ''' Id without updating this string leaves the link pointing at nothing.
        ''' </summary>
        Private timePeriodIdField As String

        Private attributesField() As Attribute

        Private quantityField As ULong

        ''' <summary>
        ''' Must be set True together with Quantity. If it stays False the serializer leaves
        ''' Quantity out even when it is nonzero, so Quantity 5 with the flag False produces no
        ''' Quantity element. On read the serializer sets it True only when the element was present.
        ''' </summary>
        Private quantityFieldSpecified As Boolean

        Private valueField As Value

        ''' <summary>
        ''' Like PackageItemOfId below, this is an id string, not an object reference, and is
        ''' written only when not Nothing.
        ''' </summary>
        Private additionalProductItemOfIdField As String

        Private packageItemOfIdField As String

        ''' <summary>
        ''' Always written. Unlike the PriceList's own IsTemplate, this flag applies to the single
        ''' entry.
        ''' </summary>
        Private isTemplateField As Boolean

        Private unitPriceField As Money

        Private valueUntilField As Value

        Private intervalStepField As Value

        Public Property Priority() As ULong
            Get
                Return Me.priorityField
            End Get
            Set
                Me.priorityField = value
            End Set
        End Property

        Public Property TimePeriodId() As String
            Get
                Return Me.timePeriodIdField
            End Get
            Set
                Me.timePeriodIdField = value
            End Set
        End Property

        ''' <summary>
        ''' Wrapped like Name: an Attributes element holding one child per Attribute, with the
        ''' children in the common catalog data namespace.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata", IsNullable:=false)>  _
        Public Property Attributes() As Attribute()
            Get
                Return Me.attributesField
            End Get
            Set
                Me.attributesField = value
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

        ''' <summary>
        ''' XmlIgnore keeps the flag itself out of the XML. The serializer pairs it with Quantity by
        ''' the name pattern "Quantity" plus "Specified", so renaming either property breaks that
        ''' pairing.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property QuantitySpecified() As Boolean
            Get
                Return Me.quantityFieldSpecified
            End Get
            Set
                Me.quantityFieldSpecified = value
            End Set
        End Property

        ''' <summary>
        ''' Value, ValueUntil and IntervalStep share one type. Each is written only when not
        ''' Nothing, and nothing here relates the three.
        ''' </summary>
        Public Property Value() As Value
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property

        Public Property AdditionalProductItemOfId() As String
            Get
                Return Me.additionalProductItemOfIdField
            End Get
            Set
                Me.additionalProductItemOfIdField = value
            End Set
        End Property

        Public Property PackageItemOfId() As String
            Get
                Return Me.packageItemOfIdField
            End Get
            Set
                Me.packageItemOfIdField = value
            End Set
        End Property

        Public Property IsTemplate() As Boolean
            Get
                Return Me.isTemplateField
            End Get
            Set
                Me.isTemplateField = value
            End Set
        End Property

        ''' <summary>
        ''' Money-typed and optional in the same way: Nothing leaves the element out.
        ''' </summary>
        Public Property UnitPrice() As Money
            Get
                Return Me.unitPriceField
            End Get
            Set
                Me.unitPriceField = value
            End Set
        End Property

        Public Property ValueUntil() As Value
            Get
                Return Me.valueUntilField
            End Get
            Set
                Me.valueUntilField = value
            End Set
        End Property

        Public Property IntervalStep() As Value
            Get
                Return Me.intervalStepField
            End Get
            Set
                Me.intervalStepField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A named price list holding its entries and day caps inline. The start and end of validity
    ''' are optional independently of each other through their own Specified flags, while
    ''' IsTemplate, Active and Type are always written.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/catalogdata")>  _
    Public Class PriceList

        Private idField As String

        Private nameField() As LocalizedText

        ''' <summary>
        ''' Has no DataType attribute, unlike TaxRate.ValidFrom, so it is written as a full
        ''' xs:dateTime with the time of day. Any time-zone suffix comes from the Date's Kind.
        ''' </summary>
        Private validityStartDateField As Date

        ''' <summary>
        ''' Only with both flags True are both dates sent. With only ValidityEndDateSpecified True,
        ''' the XML carries just the end date, and a reader then sees ValidityStartDate as
        ''' Date.MinValue with its flag False.
        ''' </summary>
        Private validityStartDateFieldSpecified As Boolean

        Private validityEndDateField As Date

        Private validityEndDateFieldSpecified As Boolean

        Private isTemplateField As Boolean

        Private activeField As Boolean

        ''' <summary>
        ''' Always written, so it needs a defined PriceTypeEnum value before serializing, as with
        ''' TaxRate.Type.
        ''' </summary>
        Private typeField As PriceTypeEnum

        Private priceListItemsField() As PriceListItem

        Private priceListDaysMaxField() As PriceListDaysMax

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

        Public Property ValidityStartDate() As Date
            Get
                Return Me.validityStartDateField
            End Get
            Set
                Me.validityStartDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValidityStartDateSpecified() As Boolean
            Get
                Return Me.validityStartDateFieldSpecified
            End Get
            Set
                Me.validityStartDateFieldSpecified = value
            End Set
        End Property

        Public Property ValidityEndDate() As Date
            Get
                Return Me.validityEndDateField
            End Get
            Set
                Me.validityEndDateField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property ValidityEndDateSpecified() As Boolean
            Get
                Return Me.validityEndDateFieldSpecified
            End Get
            Set
                Me.validityEndDateFieldSpecified = value
            End Set
        End Property

        Public Property IsTemplate() As Boolean
            Get
                Return Me.isTemplateField
            End Get
            Set
                Me.isTemplateField = value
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

        Public Property Type() As PriceTypeEnum
            Get
                Return Me.typeField
            End Get
            Set
                Me.typeField = value
            End Set
        End Property

        ''' <summary>
        ''' No wrapper element: each item is a separate PriceListItems element inside the PriceList,
        ''' and the array is Nothing after reading a list without items.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PriceListItems")>  _
        Public Property PriceListItems() As PriceListItem()
            Get
                Return Me.priceListItemsField
            End Get
            Set
                Me.priceListItemsField = value
            End Set
        End Property

        ''' <summary>
        ''' The property and its element share the class name PriceListDaysMax, so each cap is
        ''' written as a PriceListDaysMax element directly inside the list.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PriceListDaysMax")>  _
        Public Property PriceListDaysMax() As PriceListDaysMax()
            Get
                Return Me.priceListDaysMaxField
            End Get
            Set
                Me.priceListDaysMaxField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A decimal amount with a temporal unit, with neither part optional. It has no range fields,
    ''' unlike Validity, and ValidityCategory uses it as its additional validity.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class TemporalValidity

        Private validityValueField As Decimal

        Private valueUnitField As TemporalValueUnitEnum

        Public Property ValidityValue() As Decimal
            Get
                Return Me.validityValueField
            End Get
            Set
                Me.validityValueField = value
            End Set
        End Property

        Public Property ValueUnit() As TemporalValueUnitEnum
            Get
                Return Me.valueUnitField
            End Get
            Set
                Me.valueUnitField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A decimal amount with a unit, plus an optional variable range. Variable, MinValue and
    ''' MaxValue each have their own Specified flag, so a fixed validity can carry just
    ''' ValidityValue and ValueUnit. These accessors do not enforce MinValue &lt;= ValidityValue
    ''' &lt;= MaxValue.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class Validity

        Private validityValueField As Decimal

        Private valueUnitField As ValueUnitEnum

        Private variableField As Boolean

        ''' <summary>
        ''' Setting Variable to True while this stays False sends nothing. A reader then gets
        ''' Variable False, so set both together.
        ''' </summary>
        Private variableFieldSpecified As Boolean

        Private minValueField As Decimal

        Private minValueFieldSpecified As Boolean

        Private maxValueField As Decimal

        ''' <summary>
        ''' MinValue and MaxValue are gated independently. Sending only MaxValueSpecified True gives
        ''' an upper bound with no lower bound in the XML.
        ''' </summary>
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
    ''' Base of the category types. The XmlInclude list lets XmlSerializer write a derived object
    ''' with xsi:type and rebuild the right subclass on read, so an AgeCategory placed in a
    ''' Category-typed slot comes back as an AgeCategory. A new subclass must be added to this list,
    ''' or serializing it through a Category reference fails. Category is not MustInherit, so a
    ''' plain Category can also be sent.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ValidityCategory)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(ConsumerCategory)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DateCategory)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AgeCategory))>  _
    Public Class Category

        Private idField As String

        Private externalIdField As String

        Private nameField() As LocalizedText

        Private descriptionField() As LocalizedText

        Private activeField As Boolean

        ''' <summary>
        ''' Optional through SortOrderSpecified. A SortOrder of 0 with the flag True is written,
        ''' while any value with the flag False is not.
        ''' </summary>
        Private sortOrderField As ULong

        Private sortOrderFieldSpecified As Boolean

        ''' <summary>
        ''' Always written, False by default, and carried as a flag only.
        ''' </summary>
        Private reservedForSpecialUseCaseField As Boolean

        Public Property Id() As String
            Get
                Return Me.idField
            End Get
            Set
                Me.idField = value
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

        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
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

        Public Property ReservedForSpecialUseCase() As Boolean
            Get
                Return Me.reservedForSpecialUseCaseField
            End Get
            Set
                Me.reservedForSpecialUseCaseField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' A Category that adds two nested validity objects. Either one is omitted from the XML when
    ''' Nothing, so readers must check both for Nothing.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class ValidityCategory
        Inherits Category

        Private mainValidityField As Validity

        Private additionalTemporalValidityField As TemporalValidity

        Public Property MainValidity() As Validity
            Get
                Return Me.mainValidityField
            End Get
            Set
                Me.mainValidityField = value
            End Set
        End Property

        Public Property AdditionalTemporalValidity() As TemporalValidity
            Get
                Return Me.additionalTemporalValidityField
            End Get
            Set
                Me.additionalTemporalValidityField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds no members of its own and serves only as the shared base of DateCategory and
    ''' AgeCategory. Its XmlInclude entries repeat those two subclasses, so a serializer built for
    ''' ConsumerCategory directly still recognises them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DateCategory)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AgeCategory))>  _
    Public Class ConsumerCategory
        Inherits Category
    End Class

    ''' <summary>
    ''' Six optional dates forming three from/to pairs: a general pair and two split by sex. Each
    ''' date has its own Specified flag, so a pair can be half open: FromDateSpecified True with
    ''' ToDateSpecified False writes only FromDate. No ordering between a From and its To is
    ''' enforced.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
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
        ''' As with the other five dates here, DataType date writes only the calendar date, and the
        ''' paired Specified flag decides whether the element is written at all.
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

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public Property FromDateSpecified() As Boolean
            Get
                Return Me.fromDateFieldSpecified
            End Get
            Set
                Me.fromDateFieldSpecified = value
            End Set
        End Property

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
    ''' MinAgeIncluded and MaxAgeIncluded have no Specified flags and are always written, as 0 when
    ''' unset, while the four per-sex bounds are optional. Long allows negative values, and no check
    ''' compares a minimum with its maximum.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class AgeCategory
        Inherits ConsumerCategory

        Private minAgeIncludedField As Long

        Private maxAgeIncludedField As Long

        ''' <summary>
        ''' A per-sex bound is written only when its Specified flag is True. For example,
        ''' MaleMinAgeIncl 18 with the flag False leaves the element out, and a reader sees 0.
        ''' </summary>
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

        Public Property MaxAgeIncluded() As Long
            Get
                Return Me.maxAgeIncludedField
            End Get
            Set
                Me.maxAgeIncludedField = value
            End Set
        End Property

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
    ''' Abstract root of the time-period types. Because it is MustInherit, any TimePeriod in the XML
    ''' must carry an xsi:type naming one of the listed subclasses, or the serializer cannot create
    ''' it. The subclasses form two groups: series that carry dates and times, and logical nodes
    ''' that combine other periods by Id.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(NotTimePeriodNode)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(OrTimePeriodNode)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AndTimePeriodNode)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TimePeriodSeriesBase)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DailyTimePeriodSeries)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MonthlyTimePeriodSeries)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(YearlyTimePeriodSeries)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(WeekdayTimePeriodSeries)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(TimeRange))>  _
    Public MustInherit Class TimePeriod

        ''' <summary>
        ''' This Id is the key that PriceListItem.TimePeriodId and the logical nodes' operand ids
        ''' refer to. Keep it stable once other objects point at it.
        ''' </summary>
        Private idField As String

        Private nameField() As LocalizedText

        Private descriptionField() As LocalizedText

        Private activeField As Boolean

        ''' <summary>
        ''' A plain string written when not Nothing. These classes do not check it against any
        ''' catalog.
        ''' </summary>
        Private catalogIdField As String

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

        Public Property Active() As Boolean
            Get
                Return Me.activeField
            End Get
            Set
                Me.activeField = value
            End Set
        End Property

        Public Property CatalogId() As String
            Get
                Return Me.catalogIdField
            End Get
            Set
                Me.catalogIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Logical node with one operand, held as the Id of another TimePeriod rather than the object.
    ''' The Id is not resolved or checked here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class NotTimePeriodNode
        Inherits TimePeriod

        Private timePeriodIdField As String

        Public Property TimePeriodId() As String
            Get
                Return Me.timePeriodIdField
            End Get
            Set
                Me.timePeriodIdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Logical node with two operands, each the Id of another TimePeriod. Because the node has its
    ''' own inherited Id, nodes can nest: an Or node's TimePeriod1Id may name an And node. Nothing
    ''' here detects a node that refers back to itself, directly or through other nodes.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class OrTimePeriodNode
        Inherits TimePeriod

        Private timePeriod1IdField As String

        Private timePeriod2IdField As String

        Public Property TimePeriod1Id() As String
            Get
                Return Me.timePeriod1IdField
            End Get
            Set
                Me.timePeriod1IdField = value
            End Set
        End Property

        Public Property TimePeriod2Id() As String
            Get
                Return Me.timePeriod2IdField
            End Get
            Set
                Me.timePeriod2IdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Has the same members as OrTimePeriodNode and is told apart only by its class, which is the
    ''' xsi:type on the wire. Turning one kind into the other therefore needs a new object of the
    ''' other class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class AndTimePeriodNode
        Inherits TimePeriod

        Private timePeriod1IdField As String

        Private timePeriod2IdField As String

        Public Property TimePeriod1Id() As String
            Get
                Return Me.timePeriod1IdField
            End Get
            Set
                Me.timePeriod1IdField = value
            End Set
        End Property

        Public Property TimePeriod2Id() As String
            Get
                Return Me.timePeriod2IdField
            End Get
            Set
                Me.timePeriod2IdField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Abstract base of the recurring series. ValidFrom and ValidTo are written as dates only and
    ''' StartTime and EndTime as times of day only. None of the four has a Specified flag, so all
    ''' are written even when unset.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DailyTimePeriodSeries)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(MonthlyTimePeriodSeries)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(YearlyTimePeriodSeries)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(WeekdayTimePeriodSeries))>  _
    Public MustInherit Class TimePeriodSeriesBase
        Inherits TimePeriod

        Private validFromField As Date

        Private validToField As Date

        ''' <summary>
        ''' Stored as a Date, but DataType time writes only the time of day, so the date part
        ''' carries no meaning. Compare these values by TimeOfDay, not as whole Dates.
        ''' </summary>
        Private startTimeField As Date

        Private endTimeField As Date

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ValidFrom() As Date
            Get
                Return Me.validFromField
            End Get
            Set
                Me.validFromField = value
            End Set
        End Property

        ''' <summary>
        ''' Like ValidFrom, an unset value is written as 0001-01-01. Nothing orders ValidFrom before
        ''' ValidTo.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Property ValidTo() As Date
            Get
                Return Me.validToField
            End Get
            Set
                Me.validToField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
        Public Property StartTime() As Date
            Get
                Return Me.startTimeField
            End Get
            Set
                Me.startTimeField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
        Public Property EndTime() As Date
            Get
                Return Me.endTimeField
            End Get
            Set
                Me.endTimeField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds nothing to TimePeriodSeriesBase. Only its class, sent as xsi:type, sets it apart from
    ''' the other series.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class DailyTimePeriodSeries
        Inherits TimePeriodSeriesBase
    End Class

    ''' <summary>
    ''' A series that also carries a start and end day of the month as text.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.3761.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://www.torvozo.com/dta/saleschannel/v16/commoncatalogdata")>  _
    Public Class MonthlyTimePeriodSeries
        Inherits TimePeriodSeriesBase

        Private startDayField As String

        Private endDayField As String

        ''' <summary>
        ''' gDay uses the XML Schema day-of-month form "---DD", so the fifth is written "---05".
        ''' These accessors store and return the text unchanged without checking its format, and the
        ''' same holds for EndDay.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="gDay")>  _
        Public Property StartDay() As String
            Get
                Return Me.startDayField
            End Get
            Set
                Me.startDayField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(DataType:="gDay")>  _
        Public Property EndDay() As String
            Get
                Return Me.endDayField
            End Get
            Set
                Me.endDayField = value
            End Set
        End Property
    End Class

End Namespace
